<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDjj_Mult_chg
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
        Me.lbcount = New System.Windows.Forms.Label()
        Me.chkzt = New System.Windows.Forms.CheckBox()
        Me.cmbzt = New System.Windows.Forms.ComboBox()
        Me.chkstart = New System.Windows.Forms.CheckBox()
        Me.DTPstart = New System.Windows.Forms.DateTimePicker()
        Me.chkend = New System.Windows.Forms.CheckBox()
        Me.DTPend = New System.Windows.Forms.DateTimePicker()
        Me.chkminje = New System.Windows.Forms.CheckBox()
        Me.txtminje = New System.Windows.Forms.TextBox()
        Me.chkonlyhy_set = New System.Windows.Forms.CheckBox()
        Me.chkonlyhy = New System.Windows.Forms.CheckBox()
        Me.btnok = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbcount
        '
        Me.lbcount.Name = "lbcount"
        Me.lbcount.AutoSize = True
        Me.lbcount.Location = New System.Drawing.Point(20, 16)
        Me.lbcount.Text = ""
        '
        'chkzt
        '
        Me.chkzt.Name = "chkzt"
        Me.chkzt.AutoSize = True
        Me.chkzt.Location = New System.Drawing.Point(20, 48)
        Me.chkzt.Text = "状态"
        Me.chkzt.UseVisualStyleBackColor = True
        '
        'cmbzt
        '
        Me.cmbzt.Name = "cmbzt"
        Me.cmbzt.FormattingEnabled = True
        Me.cmbzt.Location = New System.Drawing.Point(150, 46)
        Me.cmbzt.Size = New System.Drawing.Size(180, 20)
        Me.cmbzt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'chkstart
        '
        Me.chkstart.Name = "chkstart"
        Me.chkstart.AutoSize = True
        Me.chkstart.Location = New System.Drawing.Point(20, 78)
        Me.chkstart.Text = "有效期起始"
        Me.chkstart.UseVisualStyleBackColor = True
        '
        'DTPstart
        '
        Me.DTPstart.Name = "DTPstart"
        Me.DTPstart.Location = New System.Drawing.Point(150, 76)
        Me.DTPstart.Size = New System.Drawing.Size(180, 21)
        Me.DTPstart.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPstart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        '
        'chkend
        '
        Me.chkend.Name = "chkend"
        Me.chkend.AutoSize = True
        Me.chkend.Location = New System.Drawing.Point(20, 108)
        Me.chkend.Text = "有效期结束"
        Me.chkend.UseVisualStyleBackColor = True
        '
        'DTPend
        '
        Me.DTPend.Name = "DTPend"
        Me.DTPend.Location = New System.Drawing.Point(150, 106)
        Me.DTPend.Size = New System.Drawing.Size(180, 21)
        Me.DTPend.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPend.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        '
        'chkminje
        '
        Me.chkminje.Name = "chkminje"
        Me.chkminje.AutoSize = True
        Me.chkminje.Location = New System.Drawing.Point(20, 138)
        Me.chkminje.Text = "最低消费金额"
        Me.chkminje.UseVisualStyleBackColor = True
        '
        'txtminje
        '
        Me.txtminje.Name = "txtminje"
        Me.txtminje.Location = New System.Drawing.Point(150, 136)
        Me.txtminje.Size = New System.Drawing.Size(180, 21)
        '
        'chkonlyhy_set
        '
        Me.chkonlyhy_set.Name = "chkonlyhy_set"
        Me.chkonlyhy_set.AutoSize = True
        Me.chkonlyhy_set.Location = New System.Drawing.Point(20, 168)
        Me.chkonlyhy_set.Text = "仅限会员使用"
        Me.chkonlyhy_set.UseVisualStyleBackColor = True
        '
        'chkonlyhy
        '
        Me.chkonlyhy.Name = "chkonlyhy"
        Me.chkonlyhy.AutoSize = True
        Me.chkonlyhy.Location = New System.Drawing.Point(150, 168)
        Me.chkonlyhy.Text = "是"
        Me.chkonlyhy.UseVisualStyleBackColor = True
        '
        'btnok
        '
        Me.btnok.Name = "btnok"
        Me.btnok.Location = New System.Drawing.Point(70, 205)
        Me.btnok.Size = New System.Drawing.Size(90, 30)
        Me.btnok.Text = "确定"
        Me.btnok.UseVisualStyleBackColor = True
        '
        'btnclose
        '
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Location = New System.Drawing.Point(180, 205)
        Me.btnclose.Size = New System.Drawing.Size(90, 30)
        Me.btnclose.Text = "关闭"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'frmDjj_Mult_chg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lbcount)
        Me.Controls.Add(Me.chkzt)
        Me.Controls.Add(Me.cmbzt)
        Me.Controls.Add(Me.chkstart)
        Me.Controls.Add(Me.DTPstart)
        Me.Controls.Add(Me.chkend)
        Me.Controls.Add(Me.DTPend)
        Me.Controls.Add(Me.chkminje)
        Me.Controls.Add(Me.txtminje)
        Me.Controls.Add(Me.chkonlyhy_set)
        Me.Controls.Add(Me.chkonlyhy)
        Me.Controls.Add(Me.btnok)
        Me.Controls.Add(Me.btnclose)
        Me.Name = "frmDjj_Mult_chg"
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ClientSize = New System.Drawing.Size(350, 250)
        Me.Text = "代金券批量更改"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents lbcount As System.Windows.Forms.Label
    Friend WithEvents chkzt As System.Windows.Forms.CheckBox
    Friend WithEvents cmbzt As System.Windows.Forms.ComboBox
    Friend WithEvents chkstart As System.Windows.Forms.CheckBox
    Friend WithEvents DTPstart As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkend As System.Windows.Forms.CheckBox
    Friend WithEvents DTPend As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkminje As System.Windows.Forms.CheckBox
    Friend WithEvents txtminje As System.Windows.Forms.TextBox
    Friend WithEvents chkonlyhy_set As System.Windows.Forms.CheckBox
    Friend WithEvents chkonlyhy As System.Windows.Forms.CheckBox
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
End Class
