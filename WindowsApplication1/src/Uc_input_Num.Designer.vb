<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Uc_input_Num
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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabKey = New System.Windows.Forms.TableLayoutPanel()
        Me.Btn7 = New Key_Button()
        Me.Btn8 = New Key_Button()
        Me.Btn9 = New Key_Button()
        Me.BtnBack = New Key_Button()
        Me.Btn4 = New Key_Button()
        Me.Btn5 = New Key_Button()
        Me.Btn6 = New Key_Button()
        Me.BtnClear = New Key_Button()
        Me.Btn1 = New Key_Button()
        Me.Btn2 = New Key_Button()
        Me.Btn3 = New Key_Button()
        Me.BtnEnter = New Key_Button()
        Me.Btn0 = New Key_Button()
        Me.BtnDot = New Key_Button()
        Me.TabKey.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabKey
        '
        Me.TabKey.ColumnCount = 4
        Me.TabKey.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TabKey.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TabKey.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TabKey.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TabKey.Controls.Add(Me.Btn7, 0, 0)
        Me.TabKey.Controls.Add(Me.Btn8, 1, 0)
        Me.TabKey.Controls.Add(Me.Btn9, 2, 0)
        Me.TabKey.Controls.Add(Me.BtnBack, 3, 0)
        Me.TabKey.Controls.Add(Me.Btn4, 0, 1)
        Me.TabKey.Controls.Add(Me.Btn5, 1, 1)
        Me.TabKey.Controls.Add(Me.Btn6, 2, 1)
        Me.TabKey.Controls.Add(Me.BtnClear, 3, 1)
        Me.TabKey.Controls.Add(Me.Btn1, 0, 2)
        Me.TabKey.Controls.Add(Me.Btn2, 1, 2)
        Me.TabKey.Controls.Add(Me.Btn3, 2, 2)
        Me.TabKey.Controls.Add(Me.BtnEnter, 3, 2)
        Me.TabKey.Controls.Add(Me.Btn0, 0, 3)
        Me.TabKey.Controls.Add(Me.BtnDot, 2, 3)
        Me.TabKey.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabKey.Location = New System.Drawing.Point(0, 0)
        Me.TabKey.Name = "TabKey"
        Me.TabKey.RowCount = 4
        Me.TabKey.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TabKey.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TabKey.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TabKey.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TabKey.Size = New System.Drawing.Size(207, 194)
        Me.TabKey.TabIndex = 0
        '
        'Btn7
        '
        Me.Btn7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn7.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn7.Margin = New System.Windows.Forms.Padding(2)
        Me.Btn7.Name = "Btn7"
        Me.Btn7.TabIndex = 1
        Me.Btn7.TabStop = False
        Me.Btn7.Text = "7"
        Me.Btn7.UseVisualStyleBackColor = True
        '
        'Btn8
        '
        Me.Btn8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn8.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn8.Margin = New System.Windows.Forms.Padding(2)
        Me.Btn8.Name = "Btn8"
        Me.Btn8.TabIndex = 2
        Me.Btn8.TabStop = False
        Me.Btn8.Text = "8"
        Me.Btn8.UseVisualStyleBackColor = True
        '
        'Btn9
        '
        Me.Btn9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn9.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn9.Margin = New System.Windows.Forms.Padding(2)
        Me.Btn9.Name = "Btn9"
        Me.Btn9.TabIndex = 3
        Me.Btn9.TabStop = False
        Me.Btn9.Text = "9"
        Me.Btn9.UseVisualStyleBackColor = True
        '
        'BtnBack
        '
        Me.BtnBack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnBack.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnBack.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.TabIndex = 4
        Me.BtnBack.TabStop = False
        Me.BtnBack.Text = "←"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'Btn4
        '
        Me.Btn4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn4.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn4.Margin = New System.Windows.Forms.Padding(2)
        Me.Btn4.Name = "Btn4"
        Me.Btn4.TabIndex = 5
        Me.Btn4.TabStop = False
        Me.Btn4.Text = "4"
        Me.Btn4.UseVisualStyleBackColor = True
        '
        'Btn5
        '
        Me.Btn5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn5.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn5.Margin = New System.Windows.Forms.Padding(2)
        Me.Btn5.Name = "Btn5"
        Me.Btn5.TabIndex = 6
        Me.Btn5.TabStop = False
        Me.Btn5.Text = "5"
        Me.Btn5.UseVisualStyleBackColor = True
        '
        'Btn6
        '
        Me.Btn6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn6.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn6.Margin = New System.Windows.Forms.Padding(2)
        Me.Btn6.Name = "Btn6"
        Me.Btn6.TabIndex = 7
        Me.Btn6.TabStop = False
        Me.Btn6.Text = "6"
        Me.Btn6.UseVisualStyleBackColor = True
        '
        'BtnClear
        '
        Me.BtnClear.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnClear.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnClear.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnClear.Name = "BtnClear"
        Me.BtnClear.TabIndex = 8
        Me.BtnClear.TabStop = False
        Me.BtnClear.Text = "清除"
        Me.BtnClear.UseVisualStyleBackColor = True
        '
        'Btn1
        '
        Me.Btn1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn1.Margin = New System.Windows.Forms.Padding(2)
        Me.Btn1.Name = "Btn1"
        Me.Btn1.TabIndex = 9
        Me.Btn1.TabStop = False
        Me.Btn1.Text = "1"
        Me.Btn1.UseVisualStyleBackColor = True
        '
        'Btn2
        '
        Me.Btn2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn2.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn2.Margin = New System.Windows.Forms.Padding(2)
        Me.Btn2.Name = "Btn2"
        Me.Btn2.TabIndex = 10
        Me.Btn2.TabStop = False
        Me.Btn2.Text = "2"
        Me.Btn2.UseVisualStyleBackColor = True
        '
        'Btn3
        '
        Me.Btn3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn3.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn3.Margin = New System.Windows.Forms.Padding(2)
        Me.Btn3.Name = "Btn3"
        Me.Btn3.TabIndex = 11
        Me.Btn3.TabStop = False
        Me.Btn3.Text = "3"
        Me.Btn3.UseVisualStyleBackColor = True
        '
        'BtnEnter
        '
        Me.BtnEnter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnEnter.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnEnter.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnEnter.Name = "BtnEnter"
        Me.BtnEnter.TabIndex = 12
        Me.BtnEnter.TabStop = False
        Me.BtnEnter.Text = "确定"
        Me.BtnEnter.UseVisualStyleBackColor = True
        Me.TabKey.SetRowSpan(Me.BtnEnter, 2)
        '
        'Btn0
        '
        Me.Btn0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn0.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn0.Margin = New System.Windows.Forms.Padding(2)
        Me.Btn0.Name = "Btn0"
        Me.Btn0.TabIndex = 13
        Me.Btn0.TabStop = False
        Me.Btn0.Text = "0"
        Me.Btn0.UseVisualStyleBackColor = True
        Me.TabKey.SetColumnSpan(Me.Btn0, 2)
        '
        'BtnDot
        '
        Me.BtnDot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnDot.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnDot.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnDot.Name = "BtnDot"
        Me.BtnDot.TabIndex = 14
        Me.BtnDot.TabStop = False
        Me.BtnDot.Text = "."
        Me.BtnDot.UseVisualStyleBackColor = True
        '
        'Uc_input_Num
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabKey)
        Me.Name = "Uc_input_Num"
        Me.Size = New System.Drawing.Size(207, 194)
        Me.TabKey.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabKey As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Btn7 As System.Windows.Forms.Button
    Friend WithEvents Btn8 As System.Windows.Forms.Button
    Friend WithEvents Btn9 As System.Windows.Forms.Button
    Friend WithEvents BtnBack As System.Windows.Forms.Button
    Friend WithEvents Btn4 As System.Windows.Forms.Button
    Friend WithEvents Btn5 As System.Windows.Forms.Button
    Friend WithEvents Btn6 As System.Windows.Forms.Button
    Friend WithEvents BtnClear As System.Windows.Forms.Button
    Friend WithEvents Btn1 As System.Windows.Forms.Button
    Friend WithEvents Btn2 As System.Windows.Forms.Button
    Friend WithEvents Btn3 As System.Windows.Forms.Button
    Friend WithEvents BtnEnter As System.Windows.Forms.Button
    Friend WithEvents Btn0 As System.Windows.Forms.Button
    Friend WithEvents BtnDot As System.Windows.Forms.Button
End Class
