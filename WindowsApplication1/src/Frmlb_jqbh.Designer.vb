<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmlb_jqbh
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

        Me.lbjqbh = New System.Windows.Forms.Label()
        Me.TxtJqbh = New System.Windows.Forms.TextBox()
        Me.lbls = New System.Windows.Forms.Label()
        Me.cmbls = New System.Windows.Forms.ComboBox()
        Me.lbpf = New System.Windows.Forms.Label()
        Me.cmbpf = New System.Windows.Forms.ComboBox()
        Me.lbjh = New System.Windows.Forms.Label()
        Me.cmbjh = New System.Windows.Forms.ComboBox()
        Me.btnok = New System.Windows.Forms.Button()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbjqbh
        '
        Me.lbjqbh.AutoSize = True
        Me.lbjqbh.Location = New System.Drawing.Point(24, 28)
        Me.lbjqbh.Text = "机器编号:"
        Me.lbjqbh.Name = "lbjqbh"
        Me.lbjqbh.TabIndex = 0
        '
        'TxtJqbh
        '
        Me.TxtJqbh.Location = New System.Drawing.Point(110, 24)
        Me.TxtJqbh.Size = New System.Drawing.Size(190, 21)
        Me.TxtJqbh.Name = "TxtJqbh"
        Me.TxtJqbh.TabIndex = 1
        '
        'lbls
        '
        Me.lbls.AutoSize = True
        Me.lbls.Location = New System.Drawing.Point(24, 64)
        Me.lbls.Text = "零售仓库:"
        Me.lbls.Name = "lbls"
        Me.lbls.TabIndex = 2
        '
        'cmbls
        '
        Me.cmbls.FormattingEnabled = True
        Me.cmbls.Location = New System.Drawing.Point(110, 60)
        Me.cmbls.Size = New System.Drawing.Size(190, 20)
        Me.cmbls.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbls.Name = "cmbls"
        Me.cmbls.TabIndex = 3
        '
        'lbpf
        '
        Me.lbpf.AutoSize = True
        Me.lbpf.Location = New System.Drawing.Point(24, 100)
        Me.lbpf.Text = "批发仓库:"
        Me.lbpf.Name = "lbpf"
        Me.lbpf.TabIndex = 4
        '
        'cmbpf
        '
        Me.cmbpf.FormattingEnabled = True
        Me.cmbpf.Location = New System.Drawing.Point(110, 96)
        Me.cmbpf.Size = New System.Drawing.Size(190, 20)
        Me.cmbpf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpf.Name = "cmbpf"
        Me.cmbpf.TabIndex = 5
        '
        'lbjh
        '
        Me.lbjh.AutoSize = True
        Me.lbjh.Location = New System.Drawing.Point(24, 136)
        Me.lbjh.Text = "进货仓库:"
        Me.lbjh.Name = "lbjh"
        Me.lbjh.TabIndex = 6
        '
        'cmbjh
        '
        Me.cmbjh.FormattingEnabled = True
        Me.cmbjh.Location = New System.Drawing.Point(110, 132)
        Me.cmbjh.Size = New System.Drawing.Size(190, 20)
        Me.cmbjh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbjh.Name = "cmbjh"
        Me.cmbjh.TabIndex = 7
        '
        'btnok
        '
        Me.btnok.Location = New System.Drawing.Point(118, 176)
        Me.btnok.Size = New System.Drawing.Size(88, 30)
        Me.btnok.Text = "确定(&Y)"
        Me.btnok.UseVisualStyleBackColor = True
        Me.btnok.Name = "btnok"
        Me.btnok.TabIndex = 8
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(212, 176)
        Me.btncancel.Size = New System.Drawing.Size(88, 30)
        Me.btncancel.Text = "取消(&C)"
        Me.btncancel.UseVisualStyleBackColor = True
        Me.btncancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btncancel.Name = "btncancel"
        Me.btncancel.TabIndex = 9
        '
        'Frmlb_jqbh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ShowInTaskbar = False
        Me.AcceptButton = Me.btnok
        Me.CancelButton = Me.btncancel
        Me.ClientSize = New System.Drawing.Size(330, 222)
        Me.Text = "机器信息"
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.btnok)
        Me.Controls.Add(Me.cmbjh)
        Me.Controls.Add(Me.lbjh)
        Me.Controls.Add(Me.cmbpf)
        Me.Controls.Add(Me.lbpf)
        Me.Controls.Add(Me.cmbls)
        Me.Controls.Add(Me.lbls)
        Me.Controls.Add(Me.TxtJqbh)
        Me.Controls.Add(Me.lbjqbh)
        Me.Name = "Frmlb_jqbh"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbjqbh As System.Windows.Forms.Label
    Friend WithEvents TxtJqbh As System.Windows.Forms.TextBox
    Friend WithEvents lbls As System.Windows.Forms.Label
    Friend WithEvents cmbls As System.Windows.Forms.ComboBox
    Friend WithEvents lbpf As System.Windows.Forms.Label
    Friend WithEvents cmbpf As System.Windows.Forms.ComboBox
    Friend WithEvents lbjh As System.Windows.Forms.Label
    Friend WithEvents cmbjh As System.Windows.Forms.ComboBox
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
End Class
