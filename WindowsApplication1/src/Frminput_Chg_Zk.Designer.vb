<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frminput_Chg_Zk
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.OptRow_Select = New System.Windows.Forms.RadioButton()
        Me.OptRow_All = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.OptZk_x = New System.Windows.Forms.RadioButton()
        Me.OptZk_Add = New System.Windows.Forms.RadioButton()
        Me.OptZk_New = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Txtzk = New System.Windows.Forms.TextBox()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.Btncancel = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.OptRow_Select)
        Me.GroupBox1.Controls.Add(Me.OptRow_All)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(360, 60)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "修改范围"
        '
        'OptRow_Select
        '
        Me.OptRow_Select.AutoSize = True
        Me.OptRow_Select.Checked = True
        Me.OptRow_Select.Location = New System.Drawing.Point(20, 25)
        Me.OptRow_Select.Name = "OptRow_Select"
        Me.OptRow_Select.Size = New System.Drawing.Size(120, 19)
        Me.OptRow_Select.TabIndex = 0
        Me.OptRow_Select.TabStop = True
        Me.OptRow_Select.Text = "选中的行"
        Me.OptRow_Select.UseVisualStyleBackColor = True
        '
        'OptRow_All
        '
        Me.OptRow_All.AutoSize = True
        Me.OptRow_All.Location = New System.Drawing.Point(180, 25)
        Me.OptRow_All.Name = "OptRow_All"
        Me.OptRow_All.Size = New System.Drawing.Size(120, 19)
        Me.OptRow_All.TabIndex = 1
        Me.OptRow_All.Text = "所有的行"
        Me.OptRow_All.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.OptZk_x)
        Me.GroupBox2.Controls.Add(Me.OptZk_Add)
        Me.GroupBox2.Controls.Add(Me.OptZk_New)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 80)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(360, 60)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "修改方式"
        '
        'OptZk_New
        '
        Me.OptZk_New.AutoSize = True
        Me.OptZk_New.Checked = True
        Me.OptZk_New.Location = New System.Drawing.Point(20, 25)
        Me.OptZk_New.Name = "OptZk_New"
        Me.OptZk_New.Size = New System.Drawing.Size(90, 19)
        Me.OptZk_New.TabIndex = 0
        Me.OptZk_New.TabStop = True
        Me.OptZk_New.Text = "改为"
        Me.OptZk_New.UseVisualStyleBackColor = True
        '
        'OptZk_Add
        '
        Me.OptZk_Add.AutoSize = True
        Me.OptZk_Add.Location = New System.Drawing.Point(130, 25)
        Me.OptZk_Add.Name = "OptZk_Add"
        Me.OptZk_Add.Size = New System.Drawing.Size(90, 19)
        Me.OptZk_Add.TabIndex = 1
        Me.OptZk_Add.Text = "加上"
        Me.OptZk_Add.UseVisualStyleBackColor = True
        '
        'OptZk_x
        '
        Me.OptZk_x.AutoSize = True
        Me.OptZk_x.Location = New System.Drawing.Point(240, 25)
        Me.OptZk_x.Name = "OptZk_x"
        Me.OptZk_x.Size = New System.Drawing.Size(90, 19)
        Me.OptZk_x.TabIndex = 2
        Me.OptZk_x.Text = "乘以"
        Me.OptZk_x.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 158)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "折扣："
        '
        'Txtzk
        '
        Me.Txtzk.Location = New System.Drawing.Point(110, 154)
        Me.Txtzk.Name = "Txtzk"
        Me.Txtzk.Size = New System.Drawing.Size(160, 25)
        Me.Txtzk.TabIndex = 3
        Me.Txtzk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(160, 200)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(100, 35)
        Me.BtnOK.TabIndex = 4
        Me.BtnOK.Text = "确定(&O)"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'Btncancel
        '
        Me.Btncancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btncancel.Location = New System.Drawing.Point(272, 200)
        Me.Btncancel.Name = "Btncancel"
        Me.Btncancel.Size = New System.Drawing.Size(100, 35)
        Me.Btncancel.TabIndex = 5
        Me.Btncancel.Text = "取消(&C)"
        Me.Btncancel.UseVisualStyleBackColor = True
        '
        'Frminput_Chg_Zk
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btncancel
        Me.ClientSize = New System.Drawing.Size(386, 250)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Txtzk)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.Btncancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frminput_Chg_Zk"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "调整折扣"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents OptRow_Select As System.Windows.Forms.RadioButton
    Friend WithEvents OptRow_All As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents OptZk_New As System.Windows.Forms.RadioButton
    Friend WithEvents OptZk_Add As System.Windows.Forms.RadioButton
    Friend WithEvents OptZk_x As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txtzk As System.Windows.Forms.TextBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents Btncancel As System.Windows.Forms.Button
End Class
