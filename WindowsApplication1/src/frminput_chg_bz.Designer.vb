<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frminput_chg_bz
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbdjbh = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbsoubz = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbdjbz = New System.Windows.Forms.ComboBox()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.Btncancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "单据编号："
        '
        'lbdjbh
        '
        Me.lbdjbh.AutoSize = True
        Me.lbdjbh.Location = New System.Drawing.Point(110, 20)
        Me.lbdjbh.Name = "lbdjbh"
        Me.lbdjbh.Size = New System.Drawing.Size(0, 15)
        Me.lbdjbh.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "原备注："
        '
        'lbsoubz
        '
        Me.lbsoubz.Location = New System.Drawing.Point(110, 50)
        Me.lbsoubz.Name = "lbsoubz"
        Me.lbsoubz.Size = New System.Drawing.Size(380, 40)
        Me.lbsoubz.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "新备注："
        '
        'cmbdjbz
        '
        Me.cmbdjbz.Location = New System.Drawing.Point(110, 96)
        Me.cmbdjbz.Name = "cmbdjbz"
        Me.cmbdjbz.Size = New System.Drawing.Size(380, 23)
        Me.cmbdjbz.TabIndex = 5
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(278, 140)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(100, 35)
        Me.BtnOK.TabIndex = 6
        Me.BtnOK.Text = "确定(&O)"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'Btncancel
        '
        Me.Btncancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btncancel.Location = New System.Drawing.Point(390, 140)
        Me.Btncancel.Name = "Btncancel"
        Me.Btncancel.Size = New System.Drawing.Size(100, 35)
        Me.Btncancel.TabIndex = 7
        Me.Btncancel.Text = "取消(&C)"
        Me.Btncancel.UseVisualStyleBackColor = True
        '
        'frminput_chg_bz
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btncancel
        Me.ClientSize = New System.Drawing.Size(510, 190)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbdjbh)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbsoubz)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbdjbz)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.Btncancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frminput_chg_bz"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "修改单据备注"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbdjbh As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbsoubz As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbdjbz As System.Windows.Forms.ComboBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents Btncancel As System.Windows.Forms.Button
End Class
