<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmabout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmabout))
        Me.btnclose = New System.Windows.Forms.Button()
        Me.lbreg = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbhttp = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lbver = New System.Windows.Forms.Label()
        Me.ApplicationTitle = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnsoft_update = New System.Windows.Forms.Button()
        Me.lbdog_serieal_no = New System.Windows.Forms.Label()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnclose
        '
        Me.btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnclose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnclose.Location = New System.Drawing.Point(526, 12)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(33, 24)
        Me.btnclose.TabIndex = 0
        Me.btnclose.Text = "X"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'lbreg
        '
        Me.lbreg.AutoSize = True
        Me.lbreg.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbreg.ForeColor = System.Drawing.Color.Red
        Me.lbreg.Location = New System.Drawing.Point(478, 118)
        Me.lbreg.Name = "lbreg"
        Me.lbreg.Size = New System.Drawing.Size(55, 15)
        Me.lbreg.TabIndex = 58
        Me.lbreg.Text = "未注册"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(306, 289)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(241, 20)
        Me.Label6.TabIndex = 57
        Me.Label6.Text = "邮箱:root@vendor.example"
        '
        'lbhttp
        '
        Me.lbhttp.BackColor = System.Drawing.Color.Transparent
        Me.lbhttp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbhttp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbhttp.ForeColor = System.Drawing.Color.Gray
        Me.lbhttp.Location = New System.Drawing.Point(306, 264)
        Me.lbhttp.Name = "lbhttp"
        Me.lbhttp.Size = New System.Drawing.Size(241, 20)
        Me.lbhttp.TabIndex = 55
        Me.lbhttp.Text = "网址:www.vendor.example"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Gray
        Me.Label16.Location = New System.Drawing.Point(306, 214)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(241, 20)
        Me.Label16.TabIndex = 56
        Me.Label16.Text = "电话:0000-00000000"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox2.Location = New System.Drawing.Point(69, 48)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(116, 110)
        Me.PictureBox2.TabIndex = 52
        Me.PictureBox2.TabStop = False
        '
        'lbver
        '
        Me.lbver.BackColor = System.Drawing.Color.Transparent
        Me.lbver.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbver.ForeColor = System.Drawing.Color.Gray
        Me.lbver.Location = New System.Drawing.Point(188, 51)
        Me.lbver.Name = "lbver"
        Me.lbver.Size = New System.Drawing.Size(241, 20)
        Me.lbver.TabIndex = 51
        Me.lbver.Text = "版本 {0}.{1:00}"
        '
        'ApplicationTitle
        '
        Me.ApplicationTitle.BackColor = System.Drawing.Color.Transparent
        Me.ApplicationTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplicationTitle.Location = New System.Drawing.Point(228, 133)
        Me.ApplicationTitle.Name = "ApplicationTitle"
        Me.ApplicationTitle.Size = New System.Drawing.Size(328, 40)
        Me.ApplicationTitle.TabIndex = 50
        Me.ApplicationTitle.Text = "示例服装鞋帽销售系统"
        Me.ApplicationTitle.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Gray
        Me.Label17.Location = New System.Drawing.Point(306, 189)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(241, 20)
        Me.Label17.TabIndex = 61
        Me.Label17.Text = "开发商:示例软件技术有限公司"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Gray
        Me.Label18.Location = New System.Drawing.Point(306, 314)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(241, 20)
        Me.Label18.TabIndex = 59
        Me.Label18.Text = "QQ :000000"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Gray
        Me.Label19.Location = New System.Drawing.Point(306, 239)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(241, 20)
        Me.Label19.TabIndex = 60
        Me.Label19.Text = "传真:0000-00000001"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Gray
        Me.Label10.Location = New System.Drawing.Point(15, 365)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(544, 20)
        Me.Label10.TabIndex = 62
        Me.Label10.Text = "注册说明:注册正版软件提供加密狗"
        '
        'btnsoft_update
        '
        Me.btnsoft_update.AutoSize = True
        Me.btnsoft_update.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnsoft_update.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnsoft_update.Location = New System.Drawing.Point(18, 310)
        Me.btnsoft_update.Name = "btnsoft_update"
        Me.btnsoft_update.Size = New System.Drawing.Size(108, 25)
        Me.btnsoft_update.TabIndex = 1
        Me.btnsoft_update.Text = "&U 软件升级"
        Me.btnsoft_update.UseVisualStyleBackColor = True
        '
        'lbdog_serieal_no
        '
        Me.lbdog_serieal_no.BackColor = System.Drawing.Color.Transparent
        Me.lbdog_serieal_no.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbdog_serieal_no.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbdog_serieal_no.ForeColor = System.Drawing.Color.Gray
        Me.lbdog_serieal_no.Location = New System.Drawing.Point(306, 337)
        Me.lbdog_serieal_no.Name = "lbdog_serieal_no"
        Me.lbdog_serieal_no.Size = New System.Drawing.Size(241, 20)
        Me.lbdog_serieal_no.TabIndex = 63
        Me.lbdog_serieal_no.Text = "锁 :000000"
        '
        'frmabout
        '
        Me.AcceptButton = Me.btnclose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnclose
        Me.ClientSize = New System.Drawing.Size(571, 390)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbdog_serieal_no)
        Me.Controls.Add(Me.btnsoft_update)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.lbreg)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lbhttp)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.lbver)
        Me.Controls.Add(Me.ApplicationTitle)
        Me.Controls.Add(Me.btnclose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmabout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents lbreg As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbhttp As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lbver As System.Windows.Forms.Label
    Friend WithEvents ApplicationTitle As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnsoft_update As System.Windows.Forms.Button
    Friend WithEvents lbdog_serieal_no As System.Windows.Forms.Label

End Class
