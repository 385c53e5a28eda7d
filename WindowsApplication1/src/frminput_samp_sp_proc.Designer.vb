<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frminput_samp_sp_proc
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
        Me.lbtext = New System.Windows.Forms.Label()
        Me.BtnSlAdd = New System.Windows.Forms.Button()
        Me.BtnSlReplace = New System.Windows.Forms.Button()
        Me.BtnAddNew = New System.Windows.Forms.Button()
        Me.BtnStop = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbtext
        '
        Me.lbtext.Location = New System.Drawing.Point(20, 15)
        Me.lbtext.Name = "lbtext"
        Me.lbtext.Size = New System.Drawing.Size(520, 90)
        Me.lbtext.TabIndex = 0
        Me.lbtext.Text = "lbtext"
        '
        'BtnSlAdd
        '
        Me.BtnSlAdd.Location = New System.Drawing.Point(20, 115)
        Me.BtnSlAdd.Name = "BtnSlAdd"
        Me.BtnSlAdd.Size = New System.Drawing.Size(125, 40)
        Me.BtnSlAdd.TabIndex = 1
        Me.BtnSlAdd.Text = "数量累加(&A)"
        Me.BtnSlAdd.UseVisualStyleBackColor = True
        '
        'BtnSlReplace
        '
        Me.BtnSlReplace.Location = New System.Drawing.Point(152, 115)
        Me.BtnSlReplace.Name = "BtnSlReplace"
        Me.BtnSlReplace.Size = New System.Drawing.Size(125, 40)
        Me.BtnSlReplace.TabIndex = 2
        Me.BtnSlReplace.Text = "替换数量(&R)"
        Me.BtnSlReplace.UseVisualStyleBackColor = True
        '
        'BtnAddNew
        '
        Me.BtnAddNew.Location = New System.Drawing.Point(284, 115)
        Me.BtnAddNew.Name = "BtnAddNew"
        Me.BtnAddNew.Size = New System.Drawing.Size(125, 40)
        Me.BtnAddNew.TabIndex = 3
        Me.BtnAddNew.Text = "新增一行(&N)"
        Me.BtnAddNew.UseVisualStyleBackColor = True
        '
        'BtnStop
        '
        Me.BtnStop.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnStop.Location = New System.Drawing.Point(416, 115)
        Me.BtnStop.Name = "BtnStop"
        Me.BtnStop.Size = New System.Drawing.Size(125, 40)
        Me.BtnStop.TabIndex = 4
        Me.BtnStop.Text = "终止录入(&C)"
        Me.BtnStop.UseVisualStyleBackColor = True
        '
        'frminput_samp_sp_proc
        '
        Me.AcceptButton = Me.BtnSlAdd
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnStop
        Me.ClientSize = New System.Drawing.Size(560, 170)
        Me.Controls.Add(Me.lbtext)
        Me.Controls.Add(Me.BtnSlAdd)
        Me.Controls.Add(Me.BtnSlReplace)
        Me.Controls.Add(Me.BtnAddNew)
        Me.Controls.Add(Me.BtnStop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frminput_samp_sp_proc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "相同商品的处理"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbtext As System.Windows.Forms.Label
    Friend WithEvents BtnSlAdd As System.Windows.Forms.Button
    Friend WithEvents BtnSlReplace As System.Windows.Forms.Button
    Friend WithEvents BtnAddNew As System.Windows.Forms.Button
    Friend WithEvents BtnStop As System.Windows.Forms.Button
End Class
