<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmdjsavetype_select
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
        Me.BtnZsd = New System.Windows.Forms.Button()
        Me.BtnYdd = New System.Windows.Forms.Button()
        Me.Btncancel = New System.Windows.Forms.Button()
        Me.btnreadme = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbtext
        '
        Me.lbtext.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbtext.Location = New System.Drawing.Point(0, 0)
        Me.lbtext.Name = "lbtext"
        Me.lbtext.Padding = New System.Windows.Forms.Padding(20, 20, 20, 0)
        Me.lbtext.Size = New System.Drawing.Size(560, 100)
        Me.lbtext.TabIndex = 3
        Me.lbtext.Text = "请选择单据的保存方式："
        '
        'BtnZsd
        '
        Me.BtnZsd.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnZsd.Location = New System.Drawing.Point(160, 10)
        Me.BtnZsd.Name = "BtnZsd"
        Me.BtnZsd.Size = New System.Drawing.Size(130, 41)
        Me.BtnZsd.TabIndex = 0
        Me.BtnZsd.Text = "存为正式单(&Y)"
        Me.BtnZsd.UseVisualStyleBackColor = True
        '
        'BtnYdd
        '
        Me.BtnYdd.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnYdd.Location = New System.Drawing.Point(290, 10)
        Me.BtnYdd.Name = "BtnYdd"
        Me.BtnYdd.Size = New System.Drawing.Size(150, 41)
        Me.BtnYdd.TabIndex = 1
        Me.BtnYdd.Text = "存为待审核单(&N)"
        Me.BtnYdd.UseVisualStyleBackColor = True
        '
        'Btncancel
        '
        Me.Btncancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btncancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btncancel.Location = New System.Drawing.Point(440, 10)
        Me.Btncancel.Name = "Btncancel"
        Me.Btncancel.Size = New System.Drawing.Size(110, 41)
        Me.Btncancel.TabIndex = 2
        Me.Btncancel.Text = "取消(&C)"
        Me.Btncancel.UseVisualStyleBackColor = True
        '
        'btnreadme
        '
        Me.btnreadme.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnreadme.Location = New System.Drawing.Point(10, 10)
        Me.btnreadme.Name = "btnreadme"
        Me.btnreadme.Size = New System.Drawing.Size(80, 41)
        Me.btnreadme.TabIndex = 4
        Me.btnreadme.Text = "说明"
        Me.btnreadme.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnreadme)
        Me.Panel1.Controls.Add(Me.BtnZsd)
        Me.Panel1.Controls.Add(Me.BtnYdd)
        Me.Panel1.Controls.Add(Me.Btncancel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 100)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel1.Size = New System.Drawing.Size(560, 61)
        Me.Panel1.TabIndex = 0
        '
        'Frmdjsavetype_select
        '
        Me.AcceptButton = Me.BtnZsd
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btncancel
        Me.ClientSize = New System.Drawing.Size(560, 161)
        Me.Controls.Add(Me.lbtext)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frmdjsavetype_select"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "保存单据"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbtext As System.Windows.Forms.Label
    Friend WithEvents BtnZsd As System.Windows.Forms.Button
    Friend WithEvents BtnYdd As System.Windows.Forms.Button
    Friend WithEvents Btncancel As System.Windows.Forms.Button
    Friend WithEvents btnreadme As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
