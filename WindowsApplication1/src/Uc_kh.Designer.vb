<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Uc_kh
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
        Me.lbkh = New System.Windows.Forms.Label()
        Me.cmbkh = New ComboboxBhMc()
        Me.btnkh_add_look = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbkh
        '
        Me.lbkh.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbkh.Location = New System.Drawing.Point(0, 0)
        Me.lbkh.Name = "lbkh"
        Me.lbkh.Size = New System.Drawing.Size(48, 29)
        Me.lbkh.TabIndex = 0
        Me.lbkh.Text = "客户:"
        Me.lbkh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbkh
        '
        Me.cmbkh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbkh.FormattingEnabled = True
        Me.cmbkh.Location = New System.Drawing.Point(48, 0)
        Me.cmbkh.Name = "cmbkh"
        Me.cmbkh.Size = New System.Drawing.Size(230, 23)
        Me.cmbkh.TabIndex = 1
        '
        'btnkh_add_look
        '
        Me.btnkh_add_look.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnkh_add_look.Location = New System.Drawing.Point(278, 0)
        Me.btnkh_add_look.Name = "btnkh_add_look"
        Me.btnkh_add_look.Size = New System.Drawing.Size(44, 29)
        Me.btnkh_add_look.TabIndex = 2
        Me.btnkh_add_look.TabStop = False
        Me.btnkh_add_look.Text = "..."
        Me.btnkh_add_look.UseVisualStyleBackColor = True
        '
        'Uc_kh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmbkh)
        Me.Controls.Add(Me.btnkh_add_look)
        Me.Controls.Add(Me.lbkh)
        Me.Name = "Uc_kh"
        Me.Size = New System.Drawing.Size(322, 29)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbkh As System.Windows.Forms.Label
    Friend WithEvents cmbkh As ComboboxBhMc
    Friend WithEvents btnkh_add_look As System.Windows.Forms.Button

End Class
