<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmqt_chg_sl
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
        Me.PanKey = New System.Windows.Forms.Panel()
        Me.Uc_input_Num1 = New WindowsApplication1.Uc_input_Num()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.btnok = New System.Windows.Forms.Button()
        Me.Lbzl = New System.Windows.Forms.Label()
        Me.txtsl = New System.Windows.Forms.TextBox()
        Me.Paninput = New System.Windows.Forms.Panel()
        Me.PanKey.SuspendLayout()
        Me.Paninput.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanKey
        '
        Me.PanKey.BackColor = System.Drawing.Color.White
        Me.PanKey.Controls.Add(Me.Uc_input_Num1)
        Me.PanKey.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanKey.Location = New System.Drawing.Point(0, 140)
        Me.PanKey.Name = "PanKey"
        Me.PanKey.Size = New System.Drawing.Size(495, 284)
        Me.PanKey.TabIndex = 1
        '
        'Uc_input_Num1
        '
        Me.Uc_input_Num1.BackColor = System.Drawing.Color.White
        Me.Uc_input_Num1.Input_Box = Nothing
        Me.Uc_input_Num1.Location = New System.Drawing.Point(108, 20)
        Me.Uc_input_Num1.Name = "Uc_input_Num1"
        Me.Uc_input_Num1.Size = New System.Drawing.Size(278, 243)
        Me.Uc_input_Num1.TabIndex = 0
        '
        'btncancel
        '
        Me.btncancel.AutoSize = True
        Me.btncancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btncancel.Location = New System.Drawing.Point(318, 82)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(89, 43)
        Me.btncancel.TabIndex = 2
        Me.btncancel.Text = "F5 取消"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'btnok
        '
        Me.btnok.AutoSize = True
        Me.btnok.Location = New System.Drawing.Point(221, 82)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(89, 43)
        Me.btnok.TabIndex = 1
        Me.btnok.Text = "F2 确认"
        Me.btnok.UseVisualStyleBackColor = True
        '
        'Lbzl
        '
        Me.Lbzl.Font = New System.Drawing.Font("宋体", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lbzl.Location = New System.Drawing.Point(12, 37)
        Me.Lbzl.Name = "Lbzl"
        Me.Lbzl.Size = New System.Drawing.Size(235, 30)
        Me.Lbzl.TabIndex = 719
        Me.Lbzl.Text = "录入数量:"
        Me.Lbzl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtsl
        '
        Me.txtsl.Font = New System.Drawing.Font("宋体", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtsl.Location = New System.Drawing.Point(253, 25)
        Me.txtsl.Name = "txtsl"
        Me.txtsl.Size = New System.Drawing.Size(154, 42)
        Me.txtsl.TabIndex = 0
        Me.txtsl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Paninput
        '
        Me.Paninput.BackColor = System.Drawing.Color.Transparent
        Me.Paninput.Controls.Add(Me.txtsl)
        Me.Paninput.Controls.Add(Me.btncancel)
        Me.Paninput.Controls.Add(Me.Lbzl)
        Me.Paninput.Controls.Add(Me.btnok)
        Me.Paninput.Dock = System.Windows.Forms.DockStyle.Top
        Me.Paninput.Location = New System.Drawing.Point(0, 0)
        Me.Paninput.Name = "Paninput"
        Me.Paninput.Size = New System.Drawing.Size(495, 140)
        Me.Paninput.TabIndex = 0
        '
        'frmqt_chg_sl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btncancel
        Me.ClientSize = New System.Drawing.Size(495, 424)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanKey)
        Me.Controls.Add(Me.Paninput)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Name = "frmqt_chg_sl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "更改数量"
        Me.PanKey.ResumeLayout(False)
        Me.Paninput.ResumeLayout(False)
        Me.Paninput.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanKey As System.Windows.Forms.Panel
    Friend WithEvents Lbzl As System.Windows.Forms.Label
    Friend WithEvents txtsl As System.Windows.Forms.TextBox
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents Paninput As System.Windows.Forms.Panel
    Friend WithEvents Uc_input_Num1 As WindowsApplication1.Uc_input_Num
End Class
