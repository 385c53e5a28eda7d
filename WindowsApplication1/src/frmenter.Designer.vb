<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmenter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmenter))
        Me.TxtPass = New System.Windows.Forms.TextBox()
        Me.Cmbgh = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Btnenter = New System.Windows.Forms.Button()
        Me.BtnChgpass = New System.Windows.Forms.Button()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lbwwwtel = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lbpass_readme = New System.Windows.Forms.Label()
        Me.lbOfflineSale = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanKey = New System.Windows.Forms.Panel()
        Me.Uc_input_Num1 = New WindowsApplication1.Uc_input_Num()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.PanKey.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtPass
        '
        Me.TxtPass.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtPass.Location = New System.Drawing.Point(100, 54)
        Me.TxtPass.Name = "TxtPass"
        Me.TxtPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPass.Size = New System.Drawing.Size(156, 23)
        Me.TxtPass.TabIndex = 1
        '
        'Cmbgh
        '
        Me.Cmbgh.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.Cmbgh.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Cmbgh.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Cmbgh.FormattingEnabled = True
        Me.Cmbgh.Location = New System.Drawing.Point(100, 22)
        Me.Cmbgh.Name = "Cmbgh"
        Me.Cmbgh.Size = New System.Drawing.Size(156, 21)
        Me.Cmbgh.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(29, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 14)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "登录工号:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(29, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 14)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "登录密码:"
        '
        'Btnenter
        '
        Me.Btnenter.AutoSize = True
        Me.Btnenter.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btnenter.Location = New System.Drawing.Point(28, 99)
        Me.Btnenter.Name = "Btnenter"
        Me.Btnenter.Size = New System.Drawing.Size(64, 34)
        Me.Btnenter.TabIndex = 2
        Me.Btnenter.Text = "&Y 进入"
        Me.Btnenter.UseVisualStyleBackColor = True
        '
        'BtnChgpass
        '
        Me.BtnChgpass.AutoSize = True
        Me.BtnChgpass.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnChgpass.Location = New System.Drawing.Point(100, 99)
        Me.BtnChgpass.Name = "BtnChgpass"
        Me.BtnChgpass.Size = New System.Drawing.Size(87, 34)
        Me.BtnChgpass.TabIndex = 3
        Me.BtnChgpass.Text = "&C 更改密码"
        Me.BtnChgpass.UseVisualStyleBackColor = True
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btnclose.Location = New System.Drawing.Point(190, 99)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(64, 34)
        Me.Btnclose.TabIndex = 4
        Me.Btnclose.Text = "&X 取消"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.lbwwwtel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.ForeColor = System.Drawing.Color.Silver
        Me.Panel1.Location = New System.Drawing.Point(3, 234)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(285, 28)
        Me.Panel1.TabIndex = 24
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(285, 1)
        Me.Panel2.TabIndex = 1
        '
        'lbwwwtel
        '
        Me.lbwwwtel.AutoSize = True
        Me.lbwwwtel.Font = New System.Drawing.Font("宋体", 8.5!)
        Me.lbwwwtel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbwwwtel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbwwwtel.Location = New System.Drawing.Point(12, 6)
        Me.lbwwwtel.Name = "lbwwwtel"
        Me.lbwwwtel.Size = New System.Drawing.Size(251, 12)
        Me.lbwwwtel.TabIndex = 0
        Me.lbwwwtel.Text = "网址:www.fzsoft.example   电话:0000-00000000"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(291, 80)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lbpass_readme)
        Me.Panel3.Controls.Add(Me.lbOfflineSale)
        Me.Panel3.Controls.Add(Me.Btnclose)
        Me.Panel3.Controls.Add(Me.BtnChgpass)
        Me.Panel3.Controls.Add(Me.Btnenter)
        Me.Panel3.Controls.Add(Me.TxtPass)
        Me.Panel3.Controls.Add(Me.Cmbgh)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(2, 82)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(287, 147)
        Me.Panel3.TabIndex = 0
        '
        'lbpass_readme
        '
        Me.lbpass_readme.AutoSize = True
        Me.lbpass_readme.Font = New System.Drawing.Font("宋体", 8.5!)
        Me.lbpass_readme.ForeColor = System.Drawing.Color.Red
        Me.lbpass_readme.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbpass_readme.Location = New System.Drawing.Point(99, 79)
        Me.lbpass_readme.Name = "lbpass_readme"
        Me.lbpass_readme.Size = New System.Drawing.Size(89, 12)
        Me.lbpass_readme.TabIndex = 732
        Me.lbpass_readme.Text = "初始密码都为空"
        Me.lbpass_readme.Visible = False
        '
        'lbOfflineSale
        '
        Me.lbOfflineSale.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbOfflineSale.AutoSize = True
        Me.lbOfflineSale.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbOfflineSale.ForeColor = System.Drawing.Color.Red
        Me.lbOfflineSale.Location = New System.Drawing.Point(219, 2)
        Me.lbOfflineSale.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbOfflineSale.Name = "lbOfflineSale"
        Me.lbOfflineSale.Size = New System.Drawing.Size(71, 15)
        Me.lbOfflineSale.TabIndex = 730
        Me.lbOfflineSale.Text = "断网销售"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.68635!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 65.31365!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 16.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(291, 265)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'PanKey
        '
        Me.PanKey.BackColor = System.Drawing.Color.White
        Me.PanKey.Controls.Add(Me.Uc_input_Num1)
        Me.PanKey.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanKey.Location = New System.Drawing.Point(291, 0)
        Me.PanKey.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.PanKey.Name = "PanKey"
        Me.PanKey.Size = New System.Drawing.Size(235, 265)
        Me.PanKey.TabIndex = 1
        '
        'Uc_input_Num1
        '
        Me.Uc_input_Num1.BackColor = System.Drawing.Color.White
        Me.Uc_input_Num1.Input_Box = Nothing
        Me.Uc_input_Num1.Location = New System.Drawing.Point(11, 18)
        Me.Uc_input_Num1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Uc_input_Num1.Name = "Uc_input_Num1"
        Me.Uc_input_Num1.Size = New System.Drawing.Size(207, 194)
        Me.Uc_input_Num1.TabIndex = 0
        '
        'frmenter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btnclose
        Me.ClientSize = New System.Drawing.Size(526, 265)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.PanKey)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Name = "frmenter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "大洋服装鞋帽销售系统 - 权限验证"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.PanKey.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TxtPass As System.Windows.Forms.TextBox
    Friend WithEvents Cmbgh As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Btnenter As System.Windows.Forms.Button
    Friend WithEvents BtnChgpass As System.Windows.Forms.Button
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbwwwtel As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PanKey As System.Windows.Forms.Panel
    Friend WithEvents lbOfflineSale As System.Windows.Forms.Label
    Friend WithEvents Uc_input_Num1 As WindowsApplication1.Uc_input_Num
    Friend WithEvents lbpass_readme As System.Windows.Forms.Label
End Class
