<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmselect_chart_colname
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmblb = New System.Windows.Forms.ComboBox()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.Btncancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(161, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "选择图表显示的数据列:"
        '
        'cmblb
        '
        Me.cmblb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmblb.FormattingEnabled = True
        Me.cmblb.Location = New System.Drawing.Point(20, 48)
        Me.cmblb.Name = "cmblb"
        Me.cmblb.Size = New System.Drawing.Size(260, 20)
        Me.cmblb.TabIndex = 1
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(100, 90)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(85, 30)
        Me.BtnOK.TabIndex = 2
        Me.BtnOK.Text = "确定(&O)"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'Btncancel
        '
        Me.Btncancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btncancel.Location = New System.Drawing.Point(195, 90)
        Me.Btncancel.Name = "Btncancel"
        Me.Btncancel.Size = New System.Drawing.Size(85, 30)
        Me.Btncancel.TabIndex = 3
        Me.Btncancel.Text = "取消(&C)"
        Me.Btncancel.UseVisualStyleBackColor = True
        '
        'frmselect_chart_colname
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btncancel
        Me.ClientSize = New System.Drawing.Size(300, 136)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmblb)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.Btncancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmselect_chart_colname"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "选择图表数据列"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmblb As System.Windows.Forms.ComboBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents Btncancel As System.Windows.Forms.Button
End Class
