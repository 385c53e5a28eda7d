<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmset_wjsb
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
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Btnok = New System.Windows.Forms.Button
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.LBmain = New System.Windows.Forms.Label
        Me.chkprn = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.NUDprn_Copies = New System.Windows.Forms.NumericUpDown
        Me.btnprn_page_free_prnset = New System.Windows.Forms.Button
        Me.panqx = New System.Windows.Forms.Panel
        Me.btntest_Open_Cash = New System.Windows.Forms.Button
        Me.cmbqx_open_command = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbqx_port = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkqx = New System.Windows.Forms.CheckBox
        Me.pankx = New System.Windows.Forms.Panel
        Me.btntest_disp_kx = New System.Windows.Forms.Button
        Me.cmbkx_disp_mode = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbkx_type = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbkx_port = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.chkkx = New System.Windows.Forms.CheckBox
        Me.panprn = New System.Windows.Forms.Panel
        Me.btntest_Prn_Ls = New System.Windows.Forms.Button
        Me.CmbPrinter = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.NUDprn_Copies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panqx.SuspendLayout()
        Me.pankx.SuspendLayout()
        Me.panprn.SuspendLayout()
        Me.SuspendLayout()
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
        Me.Panel3.Size = New System.Drawing.Size(863, 54)
        Me.Panel3.TabIndex = 124
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Btnok)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(6)
        Me.Panel2.Size = New System.Drawing.Size(797, 50)
        Me.Panel2.TabIndex = 0
        '
        'Btnok
        '
        Me.Btnok.AutoSize = True
        Me.Btnok.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnok.Location = New System.Drawing.Point(6, 6)
        Me.Btnok.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnok.Name = "Btnok"
        Me.Btnok.Size = New System.Drawing.Size(100, 38)
        Me.Btnok.TabIndex = 3
        Me.Btnok.Text = "&S 保存"
        Me.Btnok.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.LBmain)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(863, 62)
        Me.Panel5.TabIndex = 125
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
        Me.LBmain.Text = "零售外接设备"
        '
        'chkprn
        '
        Me.chkprn.AutoSize = True
        Me.chkprn.Location = New System.Drawing.Point(27, 130)
        Me.chkprn.Name = "chkprn"
        Me.chkprn.Size = New System.Drawing.Size(119, 19)
        Me.chkprn.TabIndex = 0
        Me.chkprn.Text = "打印零售小票"
        Me.chkprn.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 24)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 15)
        Me.Label8.TabIndex = 133
        Me.Label8.Text = "打印份数:"
        '
        'NUDprn_Copies
        '
        Me.NUDprn_Copies.Location = New System.Drawing.Point(125, 14)
        Me.NUDprn_Copies.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUDprn_Copies.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDprn_Copies.Name = "NUDprn_Copies"
        Me.NUDprn_Copies.Size = New System.Drawing.Size(83, 25)
        Me.NUDprn_Copies.TabIndex = 0
        Me.NUDprn_Copies.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDprn_Copies.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btnprn_page_free_prnset
        '
        Me.btnprn_page_free_prnset.Location = New System.Drawing.Point(508, 6)
        Me.btnprn_page_free_prnset.Margin = New System.Windows.Forms.Padding(4)
        Me.btnprn_page_free_prnset.Name = "btnprn_page_free_prnset"
        Me.btnprn_page_free_prnset.Size = New System.Drawing.Size(108, 35)
        Me.btnprn_page_free_prnset.TabIndex = 2
        Me.btnprn_page_free_prnset.Text = "打印设置"
        Me.btnprn_page_free_prnset.UseVisualStyleBackColor = True
        '
        'panqx
        '
        Me.panqx.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panqx.Controls.Add(Me.btntest_Open_Cash)
        Me.panqx.Controls.Add(Me.cmbqx_open_command)
        Me.panqx.Controls.Add(Me.Label3)
        Me.panqx.Controls.Add(Me.cmbqx_port)
        Me.panqx.Controls.Add(Me.Label4)
        Me.panqx.Location = New System.Drawing.Point(27, 305)
        Me.panqx.Name = "panqx"
        Me.panqx.Size = New System.Drawing.Size(768, 95)
        Me.panqx.TabIndex = 3
        '
        'btntest_Open_Cash
        '
        Me.btntest_Open_Cash.Location = New System.Drawing.Point(470, 42)
        Me.btntest_Open_Cash.Margin = New System.Windows.Forms.Padding(4)
        Me.btntest_Open_Cash.Name = "btntest_Open_Cash"
        Me.btntest_Open_Cash.Size = New System.Drawing.Size(108, 35)
        Me.btntest_Open_Cash.TabIndex = 2
        Me.btntest_Open_Cash.Text = "测试开钱箱"
        Me.btntest_Open_Cash.UseVisualStyleBackColor = True
        '
        'cmbqx_open_command
        '
        Me.cmbqx_open_command.FormattingEnabled = True
        Me.cmbqx_open_command.Location = New System.Drawing.Point(109, 52)
        Me.cmbqx_open_command.Name = "cmbqx_open_command"
        Me.cmbqx_open_command.Size = New System.Drawing.Size(346, 23)
        Me.cmbqx_open_command.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 60)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 15)
        Me.Label3.TabIndex = 127
        Me.Label3.Text = "开箱指令:"
        '
        'cmbqx_port
        '
        Me.cmbqx_port.FormattingEnabled = True
        Me.cmbqx_port.Location = New System.Drawing.Point(109, 14)
        Me.cmbqx_port.Name = "cmbqx_port"
        Me.cmbqx_port.Size = New System.Drawing.Size(346, 23)
        Me.cmbqx_port.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 22)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 15)
        Me.Label4.TabIndex = 113
        Me.Label4.Text = "钱箱端口:"
        '
        'chkqx
        '
        Me.chkqx.AutoSize = True
        Me.chkqx.Location = New System.Drawing.Point(27, 283)
        Me.chkqx.Name = "chkqx"
        Me.chkqx.Size = New System.Drawing.Size(89, 19)
        Me.chkqx.TabIndex = 2
        Me.chkqx.Text = "使用钱箱"
        Me.chkqx.UseVisualStyleBackColor = True
        '
        'pankx
        '
        Me.pankx.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pankx.Controls.Add(Me.btntest_disp_kx)
        Me.pankx.Controls.Add(Me.cmbkx_disp_mode)
        Me.pankx.Controls.Add(Me.Label7)
        Me.pankx.Controls.Add(Me.cmbkx_type)
        Me.pankx.Controls.Add(Me.Label5)
        Me.pankx.Controls.Add(Me.cmbkx_port)
        Me.pankx.Controls.Add(Me.Label6)
        Me.pankx.Location = New System.Drawing.Point(27, 438)
        Me.pankx.Name = "pankx"
        Me.pankx.Size = New System.Drawing.Size(768, 130)
        Me.pankx.TabIndex = 5
        '
        'btntest_disp_kx
        '
        Me.btntest_disp_kx.Location = New System.Drawing.Point(470, 78)
        Me.btntest_disp_kx.Margin = New System.Windows.Forms.Padding(4)
        Me.btntest_disp_kx.Name = "btntest_disp_kx"
        Me.btntest_disp_kx.Size = New System.Drawing.Size(108, 35)
        Me.btntest_disp_kx.TabIndex = 130
        Me.btntest_disp_kx.Text = "测试显示"
        Me.btntest_disp_kx.UseVisualStyleBackColor = True
        '
        'cmbkx_disp_mode
        '
        Me.cmbkx_disp_mode.FormattingEnabled = True
        Me.cmbkx_disp_mode.Location = New System.Drawing.Point(109, 90)
        Me.cmbkx_disp_mode.Name = "cmbkx_disp_mode"
        Me.cmbkx_disp_mode.Size = New System.Drawing.Size(346, 23)
        Me.cmbkx_disp_mode.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 98)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 15)
        Me.Label7.TabIndex = 129
        Me.Label7.Text = "显示方式:"
        '
        'cmbkx_type
        '
        Me.cmbkx_type.FormattingEnabled = True
        Me.cmbkx_type.Location = New System.Drawing.Point(109, 52)
        Me.cmbkx_type.Name = "cmbkx_type"
        Me.cmbkx_type.Size = New System.Drawing.Size(346, 23)
        Me.cmbkx_type.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 60)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 15)
        Me.Label5.TabIndex = 127
        Me.Label5.Text = "客显类型:"
        '
        'cmbkx_port
        '
        Me.cmbkx_port.FormattingEnabled = True
        Me.cmbkx_port.Location = New System.Drawing.Point(109, 14)
        Me.cmbkx_port.Name = "cmbkx_port"
        Me.cmbkx_port.Size = New System.Drawing.Size(120, 23)
        Me.cmbkx_port.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 22)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 15)
        Me.Label6.TabIndex = 113
        Me.Label6.Text = "客显端口:"
        '
        'chkkx
        '
        Me.chkkx.AutoSize = True
        Me.chkkx.Location = New System.Drawing.Point(27, 416)
        Me.chkkx.Name = "chkkx"
        Me.chkkx.Size = New System.Drawing.Size(89, 19)
        Me.chkkx.TabIndex = 4
        Me.chkkx.Text = "使用客显"
        Me.chkkx.UseVisualStyleBackColor = True
        '
        'panprn
        '
        Me.panprn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panprn.Controls.Add(Me.btntest_Prn_Ls)
        Me.panprn.Controls.Add(Me.CmbPrinter)
        Me.panprn.Controls.Add(Me.Label1)
        Me.panprn.Controls.Add(Me.btnprn_page_free_prnset)
        Me.panprn.Controls.Add(Me.Label8)
        Me.panprn.Controls.Add(Me.NUDprn_Copies)
        Me.panprn.Location = New System.Drawing.Point(27, 153)
        Me.panprn.Name = "panprn"
        Me.panprn.Size = New System.Drawing.Size(768, 117)
        Me.panprn.TabIndex = 1
        '
        'btntest_Prn_Ls
        '
        Me.btntest_Prn_Ls.Location = New System.Drawing.Point(624, 6)
        Me.btntest_Prn_Ls.Margin = New System.Windows.Forms.Padding(4)
        Me.btntest_Prn_Ls.Name = "btntest_Prn_Ls"
        Me.btntest_Prn_Ls.Size = New System.Drawing.Size(108, 35)
        Me.btntest_Prn_Ls.TabIndex = 3
        Me.btntest_Prn_Ls.Text = "测试打印"
        Me.btntest_Prn_Ls.UseVisualStyleBackColor = True
        '
        'CmbPrinter
        '
        Me.CmbPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPrinter.FormattingEnabled = True
        Me.CmbPrinter.Location = New System.Drawing.Point(125, 46)
        Me.CmbPrinter.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbPrinter.Name = "CmbPrinter"
        Me.CmbPrinter.Size = New System.Drawing.Size(607, 23)
        Me.CmbPrinter.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 54)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 15)
        Me.Label1.TabIndex = 134
        Me.Label1.Text = "打印机名称:"
        '
        'frmset_wjsb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(863, 735)
        Me.Controls.Add(Me.panprn)
        Me.Controls.Add(Me.pankx)
        Me.Controls.Add(Me.chkkx)
        Me.Controls.Add(Me.panqx)
        Me.Controls.Add(Me.chkqx)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.chkprn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmset_wjsb"
        Me.Text = "Form3"
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.NUDprn_Copies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panqx.ResumeLayout(False)
        Me.panqx.PerformLayout()
        Me.pankx.ResumeLayout(False)
        Me.pankx.PerformLayout()
        Me.panprn.ResumeLayout(False)
        Me.panprn.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Btnok As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents chkprn As System.Windows.Forms.CheckBox
    Friend WithEvents btnprn_page_free_prnset As System.Windows.Forms.Button
    Friend WithEvents panqx As System.Windows.Forms.Panel
    Friend WithEvents cmbqx_port As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkqx As System.Windows.Forms.CheckBox
    Friend WithEvents cmbqx_open_command As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pankx As System.Windows.Forms.Panel
    Friend WithEvents cmbkx_disp_mode As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbkx_type As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbkx_port As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkkx As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents NUDprn_Copies As System.Windows.Forms.NumericUpDown
    Friend WithEvents panprn As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents btntest_Open_Cash As System.Windows.Forms.Button
    Friend WithEvents btntest_Prn_Ls As System.Windows.Forms.Button
    Friend WithEvents btntest_disp_kx As System.Windows.Forms.Button
End Class
