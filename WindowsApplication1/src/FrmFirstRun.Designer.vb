<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFirstRun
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
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.lbreadme = New System.Windows.Forms.Label()
        Me.lbgsmc = New System.Windows.Forms.Label()
        Me.txtgsmc = New System.Windows.Forms.TextBox()
        Me.lbjqbh = New System.Windows.Forms.Label()
        Me.cmbjqbh = New System.Windows.Forms.ComboBox()
        Me.lbstorename = New System.Windows.Forms.Label()
        Me.cmbstorename = New System.Windows.Forms.ComboBox()
        Me.lbck_ls = New System.Windows.Forms.Label()
        Me.cmbck_ls = New System.Windows.Forms.ComboBox()
        Me.lbck_pf = New System.Windows.Forms.Label()
        Me.cmbck_pf = New System.Windows.Forms.ComboBox()
        Me.lbck_jh = New System.Windows.Forms.Label()
        Me.cmbck_jh = New System.Windows.Forms.ComboBox()
        Me.lbcbhs = New System.Windows.Forms.Label()
        Me.cmbcbhs = New System.Windows.Forms.ComboBox()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.LBmain)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(560, 50)
        Me.Panel5.TabIndex = 0
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LBmain.Location = New System.Drawing.Point(10, 17)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(200, 20)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "快速设置"
        '
        'lbreadme
        '
        Me.lbreadme.Location = New System.Drawing.Point(20, 58)
        Me.lbreadme.Name = "lbreadme"
        Me.lbreadme.Size = New System.Drawing.Size(520, 30)
        Me.lbreadme.TabIndex = 1
        Me.lbreadme.Text = "请设置下面的项目，设置完成后点击【保存】。门店和仓库不存在时会自动增加。"
        '
        'lbgsmc
        '
        Me.lbgsmc.Location = New System.Drawing.Point(20, 100)
        Me.lbgsmc.Name = "lbgsmc"
        Me.lbgsmc.Size = New System.Drawing.Size(110, 12)
        Me.lbgsmc.TabIndex = 2
        Me.lbgsmc.Text = "公司名称:"
        '
        'txtgsmc
        '
        Me.txtgsmc.Location = New System.Drawing.Point(140, 96)
        Me.txtgsmc.Name = "txtgsmc"
        Me.txtgsmc.Size = New System.Drawing.Size(380, 21)
        Me.txtgsmc.TabIndex = 3
        '
        'lbjqbh
        '
        Me.lbjqbh.Location = New System.Drawing.Point(20, 132)
        Me.lbjqbh.Name = "lbjqbh"
        Me.lbjqbh.Size = New System.Drawing.Size(110, 12)
        Me.lbjqbh.TabIndex = 4
        Me.lbjqbh.Text = "本机机器编号:"
        '
        'cmbjqbh
        '
        Me.cmbjqbh.Location = New System.Drawing.Point(140, 128)
        Me.cmbjqbh.Name = "cmbjqbh"
        Me.cmbjqbh.Size = New System.Drawing.Size(150, 20)
        Me.cmbjqbh.TabIndex = 5
        Me.cmbjqbh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        '
        'lbstorename
        '
        Me.lbstorename.Location = New System.Drawing.Point(20, 164)
        Me.lbstorename.Name = "lbstorename"
        Me.lbstorename.Size = New System.Drawing.Size(110, 12)
        Me.lbstorename.TabIndex = 6
        Me.lbstorename.Text = "本机所属门店:"
        '
        'cmbstorename
        '
        Me.cmbstorename.Location = New System.Drawing.Point(140, 160)
        Me.cmbstorename.Name = "cmbstorename"
        Me.cmbstorename.Size = New System.Drawing.Size(230, 20)
        Me.cmbstorename.TabIndex = 7
        Me.cmbstorename.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        '
        'lbck_ls
        '
        Me.lbck_ls.Location = New System.Drawing.Point(20, 196)
        Me.lbck_ls.Name = "lbck_ls"
        Me.lbck_ls.Size = New System.Drawing.Size(110, 12)
        Me.lbck_ls.TabIndex = 8
        Me.lbck_ls.Text = "零售默认仓库:"
        '
        'cmbck_ls
        '
        Me.cmbck_ls.Location = New System.Drawing.Point(140, 192)
        Me.cmbck_ls.Name = "cmbck_ls"
        Me.cmbck_ls.Size = New System.Drawing.Size(230, 20)
        Me.cmbck_ls.TabIndex = 9
        Me.cmbck_ls.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        '
        'lbck_pf
        '
        Me.lbck_pf.Location = New System.Drawing.Point(20, 228)
        Me.lbck_pf.Name = "lbck_pf"
        Me.lbck_pf.Size = New System.Drawing.Size(110, 12)
        Me.lbck_pf.TabIndex = 10
        Me.lbck_pf.Text = "批发默认仓库:"
        '
        'cmbck_pf
        '
        Me.cmbck_pf.Location = New System.Drawing.Point(140, 224)
        Me.cmbck_pf.Name = "cmbck_pf"
        Me.cmbck_pf.Size = New System.Drawing.Size(230, 20)
        Me.cmbck_pf.TabIndex = 11
        Me.cmbck_pf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        '
        'lbck_jh
        '
        Me.lbck_jh.Location = New System.Drawing.Point(20, 260)
        Me.lbck_jh.Name = "lbck_jh"
        Me.lbck_jh.Size = New System.Drawing.Size(110, 12)
        Me.lbck_jh.TabIndex = 12
        Me.lbck_jh.Text = "进货默认仓库:"
        '
        'cmbck_jh
        '
        Me.cmbck_jh.Location = New System.Drawing.Point(140, 256)
        Me.cmbck_jh.Name = "cmbck_jh"
        Me.cmbck_jh.Size = New System.Drawing.Size(230, 20)
        Me.cmbck_jh.TabIndex = 13
        Me.cmbck_jh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        '
        'lbcbhs
        '
        Me.lbcbhs.Location = New System.Drawing.Point(20, 292)
        Me.lbcbhs.Name = "lbcbhs"
        Me.lbcbhs.Size = New System.Drawing.Size(110, 12)
        Me.lbcbhs.TabIndex = 14
        Me.lbcbhs.Text = "成本核算方式:"
        '
        'cmbcbhs
        '
        Me.cmbcbhs.Location = New System.Drawing.Point(140, 288)
        Me.cmbcbhs.Name = "cmbcbhs"
        Me.cmbcbhs.Size = New System.Drawing.Size(230, 20)
        Me.cmbcbhs.TabIndex = 15
        Me.cmbcbhs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(340, 350)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(97, 34)
        Me.btnsave.TabIndex = 16
        Me.btnsave.Text = "保存(&S)"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'btnclose
        '
        Me.btnclose.Location = New System.Drawing.Point(443, 350)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(97, 34)
        Me.btnclose.TabIndex = 17
        Me.btnclose.Text = "关闭(&C)"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'FrmFirstRun
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 400)
        Me.CancelButton = Me.btnclose
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.cmbcbhs)
        Me.Controls.Add(Me.lbcbhs)
        Me.Controls.Add(Me.cmbck_jh)
        Me.Controls.Add(Me.lbck_jh)
        Me.Controls.Add(Me.cmbck_pf)
        Me.Controls.Add(Me.lbck_pf)
        Me.Controls.Add(Me.cmbck_ls)
        Me.Controls.Add(Me.lbck_ls)
        Me.Controls.Add(Me.cmbstorename)
        Me.Controls.Add(Me.lbstorename)
        Me.Controls.Add(Me.cmbjqbh)
        Me.Controls.Add(Me.lbjqbh)
        Me.Controls.Add(Me.txtgsmc)
        Me.Controls.Add(Me.lbgsmc)
        Me.Controls.Add(Me.lbreadme)
        Me.Controls.Add(Me.Panel5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmFirstRun"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "快速设置"
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents lbreadme As System.Windows.Forms.Label
    Friend WithEvents lbgsmc As System.Windows.Forms.Label
    Friend WithEvents txtgsmc As System.Windows.Forms.TextBox
    Friend WithEvents lbjqbh As System.Windows.Forms.Label
    Friend WithEvents cmbjqbh As System.Windows.Forms.ComboBox
    Friend WithEvents lbstorename As System.Windows.Forms.Label
    Friend WithEvents cmbstorename As System.Windows.Forms.ComboBox
    Friend WithEvents lbck_ls As System.Windows.Forms.Label
    Friend WithEvents cmbck_ls As System.Windows.Forms.ComboBox
    Friend WithEvents lbck_pf As System.Windows.Forms.Label
    Friend WithEvents cmbck_pf As System.Windows.Forms.ComboBox
    Friend WithEvents lbck_jh As System.Windows.Forms.Label
    Friend WithEvents cmbck_jh As System.Windows.Forms.ComboBox
    Friend WithEvents lbcbhs As System.Windows.Forms.Label
    Friend WithEvents cmbcbhs As System.Windows.Forms.ComboBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
End Class
