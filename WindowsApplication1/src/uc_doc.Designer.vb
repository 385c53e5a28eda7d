<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uc_doc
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
  Me.btn = New System.Windows.Forms.Button()
  Me.pic = New System.Windows.Forms.PictureBox()
  CType(Me.pic, System.ComponentModel.ISupportInitialize).BeginInit()
  Me.SuspendLayout()
  '
  'btn
  '
  Me.btn.BackColor = System.Drawing.Color.PapayaWhip
  Me.btn.Dock = System.Windows.Forms.DockStyle.Bottom
  Me.btn.FlatAppearance.BorderColor = System.Drawing.Color.Moccasin
  Me.btn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.btn.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
  Me.btn.Location = New System.Drawing.Point(0, 54)
  Me.btn.Margin = New System.Windows.Forms.Padding(1)
  Me.btn.Name = "btn"
  Me.btn.Size = New System.Drawing.Size(96, 42)
  Me.btn.TabIndex = 15
  Me.btn.Text = "锅底锅底锅底锅锅底锅锅底锅锅底锅底"
  Me.btn.UseVisualStyleBackColor = False
  '
  'pic
  '
  Me.pic.Dock = System.Windows.Forms.DockStyle.Fill
  Me.pic.Image = My.Resources.主窗口中间_员工
  Me.pic.Location = New System.Drawing.Point(0, 0)
  Me.pic.Name = "pic"
  Me.pic.Size = New System.Drawing.Size(96, 54)
  Me.pic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
  Me.pic.TabIndex = 17
  Me.pic.TabStop = False
  '
  'uc_doc
  '
  Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
  Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
  Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
  Me.Controls.Add(Me.pic)
  Me.Controls.Add(Me.btn)
  Me.Font = New System.Drawing.Font("宋体", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
  Me.Margin = New System.Windows.Forms.Padding(0)
  Me.Name = "uc_doc"
  Me.Size = New System.Drawing.Size(96, 96)
  CType(Me.pic, System.ComponentModel.ISupportInitialize).EndInit()
  Me.ResumeLayout(False)

End Sub
  Friend WithEvents btn As System.Windows.Forms.Button
  Friend WithEvents pic As System.Windows.Forms.PictureBox

End Class
