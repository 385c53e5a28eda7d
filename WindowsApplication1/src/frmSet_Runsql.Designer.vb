<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmset_runsql
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lbmdb_fn = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.Btnok = New System.Windows.Forms.Button()
        Me.txtsql = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.optmain = New System.Windows.Forms.RadioButton()
        Me.optsys = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel3.Controls.Add(Me.lbmdb_fn)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(656, 42)
        Me.Panel3.TabIndex = 116
        '
        'lbmdb_fn
        '
        Me.lbmdb_fn.AutoSize = True
        Me.lbmdb_fn.ForeColor = System.Drawing.Color.Red
        Me.lbmdb_fn.Location = New System.Drawing.Point(11, 17)
        Me.lbmdb_fn.Name = "lbmdb_fn"
        Me.lbmdb_fn.Size = New System.Drawing.Size(335, 12)
        Me.lbmdb_fn.TabIndex = 114
        Me.lbmdb_fn.Text = "说明:此功能是为了做一些特殊的操作，请在开发商指导下使用"
        Me.lbmdb_fn.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.LBmain)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(656, 50)
        Me.Panel5.TabIndex = 117
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LBmain.Location = New System.Drawing.Point(10, 17)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(177, 20)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "执行特殊操作指令"
        '
        'Btnok
        '
        Me.Btnok.Location = New System.Drawing.Point(131, 116)
        Me.Btnok.Name = "Btnok"
        Me.Btnok.Size = New System.Drawing.Size(79, 31)
        Me.Btnok.TabIndex = 1
        Me.Btnok.Text = "R 开始执行"
        Me.Btnok.UseVisualStyleBackColor = True
        '
        'txtsql
        '
        Me.txtsql.Location = New System.Drawing.Point(131, 78)
        Me.txtsql.Name = "txtsql"
        Me.txtsql.Size = New System.Drawing.Size(463, 21)
        Me.txtsql.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 12)
        Me.Label1.TabIndex = 113
        Me.Label1.Text = "执行的SQL命令:"
        '
        'optmain
        '
        Me.optmain.AutoSize = True
        Me.optmain.Location = New System.Drawing.Point(131, 54)
        Me.optmain.Margin = New System.Windows.Forms.Padding(2)
        Me.optmain.Name = "optmain"
        Me.optmain.Size = New System.Drawing.Size(71, 16)
        Me.optmain.TabIndex = 123
        Me.optmain.TabStop = True
        Me.optmain.Text = "主数据库"
        Me.optmain.UseVisualStyleBackColor = True
        '
        'optsys
        '
        Me.optsys.AutoSize = True
        Me.optsys.Location = New System.Drawing.Point(224, 54)
        Me.optsys.Margin = New System.Windows.Forms.Padding(2)
        Me.optsys.Name = "optsys"
        Me.optsys.Size = New System.Drawing.Size(83, 16)
        Me.optsys.TabIndex = 122
        Me.optsys.TabStop = True
        Me.optsys.Text = "参数数据库"
        Me.optsys.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 12)
        Me.Label3.TabIndex = 121
        Me.Label3.Text = "执行对象:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.optmain)
        Me.Panel1.Controls.Add(Me.optsys)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Btnok)
        Me.Panel1.Controls.Add(Me.txtsql)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 50)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(656, 173)
        Me.Panel1.TabIndex = 124
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(378, 127)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(241, 31)
        Me.Button1.TabIndex = 124
        Me.Button1.Text = "旧软件 用商品编号作为尺码、颜色组"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'frmset_runsql
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(656, 462)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmset_runsql"
        Me.Text = "Form3"
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents Btnok As System.Windows.Forms.Button
    Friend WithEvents lbmdb_fn As System.Windows.Forms.Label
    Friend WithEvents txtsql As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents optmain As System.Windows.Forms.RadioButton
    Friend WithEvents optsys As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Button1 As Button
End Class
