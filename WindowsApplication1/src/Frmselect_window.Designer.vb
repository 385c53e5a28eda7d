<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmselect_window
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
        Me.LBmain = New System.Windows.Forms.Label()
        Me.btnall = New System.Windows.Forms.Button()
        Me.btnselect = New System.Windows.Forms.Button()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LBmain
        '
        Me.LBmain.Location = New System.Drawing.Point(12, 14)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(336, 24)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "请选择操作的范围:"
        '
        'btnall
        '
        Me.btnall.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnall.Location = New System.Drawing.Point(12, 48)
        Me.btnall.Name = "btnall"
        Me.btnall.Size = New System.Drawing.Size(104, 36)
        Me.btnall.TabIndex = 1
        Me.btnall.Text = "所有"
        '
        'btnselect
        '
        Me.btnselect.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.btnselect.Location = New System.Drawing.Point(124, 48)
        Me.btnselect.Name = "btnselect"
        Me.btnselect.Size = New System.Drawing.Size(104, 36)
        Me.btnselect.TabIndex = 2
        Me.btnselect.Text = "选中的"
        '
        'btncancel
        '
        Me.btncancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btncancel.Location = New System.Drawing.Point(236, 48)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(104, 36)
        Me.btncancel.TabIndex = 3
        Me.btncancel.Text = "取消"
        '
        'Frmselect_window
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btncancel
        Me.ClientSize = New System.Drawing.Size(354, 100)
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.btnselect)
        Me.Controls.Add(Me.btnall)
        Me.Controls.Add(Me.LBmain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frmselect_window"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "选择"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents btnall As System.Windows.Forms.Button
    Friend WithEvents btnselect As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
End Class
