<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Uc_Gys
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
        Me.lbgys = New System.Windows.Forms.Label()
        Me.cmbgys = New ComboboxBhMc()
        Me.btngys_add_look = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbgys
        '
        Me.lbgys.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbgys.Location = New System.Drawing.Point(0, 0)
        Me.lbgys.Name = "lbgys"
        Me.lbgys.Size = New System.Drawing.Size(48, 29)
        Me.lbgys.TabIndex = 0
        Me.lbgys.Text = "供应商:"
        Me.lbgys.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbgys
        '
        Me.cmbgys.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbgys.FormattingEnabled = True
        Me.cmbgys.Location = New System.Drawing.Point(48, 0)
        Me.cmbgys.Name = "cmbgys"
        Me.cmbgys.Size = New System.Drawing.Size(230, 23)
        Me.cmbgys.TabIndex = 1
        '
        'btngys_add_look
        '
        Me.btngys_add_look.Dock = System.Windows.Forms.DockStyle.Right
        Me.btngys_add_look.Location = New System.Drawing.Point(278, 0)
        Me.btngys_add_look.Name = "btngys_add_look"
        Me.btngys_add_look.Size = New System.Drawing.Size(44, 29)
        Me.btngys_add_look.TabIndex = 2
        Me.btngys_add_look.TabStop = False
        Me.btngys_add_look.Text = "..."
        Me.btngys_add_look.UseVisualStyleBackColor = True
        '
        'Uc_Gys
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmbgys)
        Me.Controls.Add(Me.btngys_add_look)
        Me.Controls.Add(Me.lbgys)
        Me.Name = "Uc_Gys"
        Me.Size = New System.Drawing.Size(322, 29)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbgys As System.Windows.Forms.Label
    Friend WithEvents cmbgys As ComboboxBhMc
    Friend WithEvents btngys_add_look As System.Windows.Forms.Button

End Class
