<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSet_Doc_Spbh_Auto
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LBmain = New System.Windows.Forms.Label
        Me.cmbbh1 = New System.Windows.Forms.ComboBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtbh2_text = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkSPBH_Auto = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Nudbh3_lenger = New System.Windows.Forms.NumericUpDown
        Me.Nudbh1_lenger = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtbh1_text = New System.Windows.Forms.TextBox
        Me.panlb = New System.Windows.Forms.Panel
        Me.pantext = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Btnclose = New System.Windows.Forms.Button
        Me.BtnSave = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        CType(Me.Nudbh3_lenger, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nudbh1_lenger, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panlb.SuspendLayout()
        Me.pantext.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.LBmain)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(826, 45)
        Me.Panel1.TabIndex = 6
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(13, 10)
        Me.LBmain.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(194, 25)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "商品编号的设置"
        '
        'cmbbh1
        '
        Me.cmbbh1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbbh1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbbh1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbbh1.FormattingEnabled = True
        Me.cmbbh1.Location = New System.Drawing.Point(77, 24)
        Me.cmbbh1.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbbh1.Name = "cmbbh1"
        Me.cmbbh1.Size = New System.Drawing.Size(93, 23)
        Me.cmbbh1.TabIndex = 0
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(191, 122)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(180, 15)
        Me.Label28.TabIndex = 3
        Me.Label28.Text = "位，编号递增1作为新编号"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(73, 122)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(45, 15)
        Me.Label11.TabIndex = 59
        Me.Label11.Text = "长度:"
        '
        'txtbh2_text
        '
        Me.txtbh2_text.Location = New System.Drawing.Point(77, 69)
        Me.txtbh2_text.Margin = New System.Windows.Forms.Padding(4)
        Me.txtbh2_text.Name = "txtbh2_text"
        Me.txtbh2_text.Size = New System.Drawing.Size(93, 25)
        Me.txtbh2_text.TabIndex = 1
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(19, 80)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(45, 15)
        Me.Label32.TabIndex = 60
        Me.Label32.Text = "中间:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 34)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 15)
        Me.Label1.TabIndex = 63
        Me.Label1.Text = "前缀:"
        '
        'chkSPBH_Auto
        '
        Me.chkSPBH_Auto.AutoSize = True
        Me.chkSPBH_Auto.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.chkSPBH_Auto.Location = New System.Drawing.Point(19, 66)
        Me.chkSPBH_Auto.Margin = New System.Windows.Forms.Padding(4)
        Me.chkSPBH_Auto.Name = "chkSPBH_Auto"
        Me.chkSPBH_Auto.Size = New System.Drawing.Size(157, 19)
        Me.chkSPBH_Auto.TabIndex = 0
        Me.chkSPBH_Auto.Text = "商品编号自动生成"
        Me.chkSPBH_Auto.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 122)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 15)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "末尾:"
        '
        'Nudbh3_lenger
        '
        Me.Nudbh3_lenger.Location = New System.Drawing.Point(125, 114)
        Me.Nudbh3_lenger.Margin = New System.Windows.Forms.Padding(4)
        Me.Nudbh3_lenger.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.Nudbh3_lenger.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.Nudbh3_lenger.Name = "Nudbh3_lenger"
        Me.Nudbh3_lenger.Size = New System.Drawing.Size(57, 25)
        Me.Nudbh3_lenger.TabIndex = 2
        Me.Nudbh3_lenger.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Nudbh3_lenger.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Nudbh1_lenger
        '
        Me.Nudbh1_lenger.Location = New System.Drawing.Point(99, 6)
        Me.Nudbh1_lenger.Margin = New System.Windows.Forms.Padding(4)
        Me.Nudbh1_lenger.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.Nudbh1_lenger.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.Nudbh1_lenger.Name = "Nudbh1_lenger"
        Me.Nudbh1_lenger.Size = New System.Drawing.Size(49, 25)
        Me.Nudbh1_lenger.TabIndex = 0
        Me.Nudbh1_lenger.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Nudbh1_lenger.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(156, 15)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 15)
        Me.Label3.TabIndex = 69
        Me.Label3.Text = "位"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 15)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 15)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "取编号的前"
        '
        'txtbh1_text
        '
        Me.txtbh1_text.Location = New System.Drawing.Point(4, 9)
        Me.txtbh1_text.Margin = New System.Windows.Forms.Padding(4)
        Me.txtbh1_text.Name = "txtbh1_text"
        Me.txtbh1_text.Size = New System.Drawing.Size(93, 25)
        Me.txtbh1_text.TabIndex = 0
        '
        'panlb
        '
        Me.panlb.Controls.Add(Me.Label3)
        Me.panlb.Controls.Add(Me.Nudbh1_lenger)
        Me.panlb.Controls.Add(Me.Label4)
        Me.panlb.Location = New System.Drawing.Point(173, 15)
        Me.panlb.Margin = New System.Windows.Forms.Padding(4)
        Me.panlb.Name = "panlb"
        Me.panlb.Size = New System.Drawing.Size(191, 38)
        Me.panlb.TabIndex = 72
        '
        'pantext
        '
        Me.pantext.Controls.Add(Me.txtbh1_text)
        Me.pantext.Location = New System.Drawing.Point(180, 14)
        Me.pantext.Margin = New System.Windows.Forms.Padding(4)
        Me.pantext.Name = "pantext"
        Me.pantext.Size = New System.Drawing.Size(111, 39)
        Me.pantext.TabIndex = 73
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.panlb)
        Me.Panel2.Controls.Add(Me.pantext)
        Me.Panel2.Controls.Add(Me.Nudbh3_lenger)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.cmbbh1)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.txtbh2_text)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Location = New System.Drawing.Point(19, 89)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(777, 222)
        Me.Panel2.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(19, 174)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(691, 15)
        Me.Label5.TabIndex = 74
        Me.Label5.Text = "说明:选择自动生成，商品编号就可以不用录入(空白)，在选择了商品类别之后软件就会自动生成编号了"
        '
        'Btnclose
        '
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Location = New System.Drawing.Point(704, 319)
        Me.Btnclose.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(92, 39)
        Me.Btnclose.TabIndex = 3
        Me.Btnclose.Text = "&X 关 闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'BtnSave
        '
        Me.BtnSave.Location = New System.Drawing.Point(604, 319)
        Me.BtnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(92, 39)
        Me.BtnSave.TabIndex = 2
        Me.BtnSave.Text = "&S 保存"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'FrmSet_Doc_Spbh_Auto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btnclose
        Me.ClientSize = New System.Drawing.Size(826, 385)
        Me.ControlBox = False
        Me.Controls.Add(Me.Btnclose)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.chkSPBH_Auto)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmSet_Doc_Spbh_Auto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "商品编号的设置"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.Nudbh3_lenger, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nudbh1_lenger, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panlb.ResumeLayout(False)
        Me.panlb.PerformLayout()
        Me.pantext.ResumeLayout(False)
        Me.pantext.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents cmbbh1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtbh2_text As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkSPBH_Auto As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Nudbh3_lenger As System.Windows.Forms.NumericUpDown
    Friend WithEvents Nudbh1_lenger As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtbh1_text As System.Windows.Forms.TextBox
    Friend WithEvents panlb As System.Windows.Forms.Panel
    Friend WithEvents pantext As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
