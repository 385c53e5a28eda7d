<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Uc_Kczc_Pic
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Pic = New System.Windows.Forms.PictureBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.lbcbj = New System.Windows.Forms.Label()
        Me.lblsj = New System.Windows.Forms.Label()
        Me.lbdw = New System.Windows.Forms.Label()
        Me.lb_kc_dw_Dj = New System.Windows.Forms.Label()
        Me.lbspmc = New System.Windows.Forms.Label()
        Me.lbspbh = New System.Windows.Forms.Label()
        Me.Panel4.SuspendLayout()
        CType(Me.Pic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Pic)
        Me.Panel4.Controls.Add(Me.Panel6)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(144, 175)
        Me.Panel4.TabIndex = 1
        '
        'Pic
        '
        Me.Pic.BackColor = System.Drawing.Color.White
        Me.Pic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pic.Location = New System.Drawing.Point(0, 0)
        Me.Pic.Name = "Pic"
        Me.Pic.Size = New System.Drawing.Size(142, 107)
        Me.Pic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic.TabIndex = 0
        Me.Pic.TabStop = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel6.Controls.Add(Me.lbcbj)
        Me.Panel6.Controls.Add(Me.lblsj)
        Me.Panel6.Controls.Add(Me.lbdw)
        Me.Panel6.Controls.Add(Me.lb_kc_dw_Dj)
        Me.Panel6.Controls.Add(Me.lbspmc)
        Me.Panel6.Controls.Add(Me.lbspbh)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 107)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(142, 66)
        Me.Panel6.TabIndex = 1
        '
        'lbcbj
        '
        Me.lbcbj.AutoSize = True
        Me.lbcbj.Location = New System.Drawing.Point(115, 32)
        Me.lbcbj.Name = "lbcbj"
        Me.lbcbj.Size = New System.Drawing.Size(90, 15)
        Me.lbcbj.TabIndex = 5
        Me.lbcbj.Text = "苹果是什么 "
        Me.lbcbj.Visible = False
        '
        'lblsj
        '
        Me.lblsj.AutoSize = True
        Me.lblsj.Location = New System.Drawing.Point(115, 22)
        Me.lblsj.Name = "lblsj"
        Me.lblsj.Size = New System.Drawing.Size(90, 15)
        Me.lblsj.TabIndex = 4
        Me.lblsj.Text = "苹果是什么 "
        Me.lblsj.Visible = False
        '
        'lbdw
        '
        Me.lbdw.AutoSize = True
        Me.lbdw.Location = New System.Drawing.Point(115, 7)
        Me.lbdw.Name = "lbdw"
        Me.lbdw.Size = New System.Drawing.Size(90, 15)
        Me.lbdw.TabIndex = 3
        Me.lbdw.Text = "苹果是什么 "
        Me.lbdw.Visible = False
        '
        'lb_kc_dw_Dj
        '
        Me.lb_kc_dw_Dj.AutoSize = True
        Me.lb_kc_dw_Dj.Location = New System.Drawing.Point(3, 47)
        Me.lb_kc_dw_Dj.Name = "lb_kc_dw_Dj"
        Me.lb_kc_dw_Dj.Size = New System.Drawing.Size(109, 15)
        Me.lb_kc_dw_Dj.TabIndex = 2
        Me.lb_kc_dw_Dj.Text = "12.23元,112斤"
        '
        'lbspmc
        '
        Me.lbspmc.AutoSize = True
        Me.lbspmc.Location = New System.Drawing.Point(3, 28)
        Me.lbspmc.Name = "lbspmc"
        Me.lbspmc.Size = New System.Drawing.Size(90, 15)
        Me.lbspmc.TabIndex = 1
        Me.lbspmc.Text = "苹果是什么 "
        '
        'lbspbh
        '
        Me.lbspbh.AutoSize = True
        Me.lbspbh.Location = New System.Drawing.Point(3, 7)
        Me.lbspbh.Name = "lbspbh"
        Me.lbspbh.Size = New System.Drawing.Size(71, 15)
        Me.lbspbh.TabIndex = 0
        Me.lbspbh.Text = "80012345"
        '
        'Uc_Kczc_Pic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel4)
        Me.Name = "Uc_Kczc_Pic"
        Me.Size = New System.Drawing.Size(144, 175)
        Me.Panel4.ResumeLayout(False)
        CType(Me.Pic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Pic As System.Windows.Forms.PictureBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents lb_kc_dw_Dj As System.Windows.Forms.Label
    Friend WithEvents lbspmc As System.Windows.Forms.Label
    Friend WithEvents lbspbh As System.Windows.Forms.Label
    Friend WithEvents lblsj As System.Windows.Forms.Label
    Friend WithEvents lbdw As System.Windows.Forms.Label
    Friend WithEvents lbcbj As System.Windows.Forms.Label
End Class
