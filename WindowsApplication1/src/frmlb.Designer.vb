<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmlb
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
        Me.TVLB = New System.Windows.Forms.TreeView()
        Me.PanBtn = New System.Windows.Forms.Panel()
        Me.BtnAdd_Same = New System.Windows.Forms.Button()
        Me.BtnAdd_Son = New System.Windows.Forms.Button()
        Me.BtnChg = New System.Windows.Forms.Button()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.BtnUp = New System.Windows.Forms.Button()
        Me.BtnDown = New System.Windows.Forms.Button()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.PanBtn.SuspendLayout()
        Me.SuspendLayout()
        '
        'LBmain
        '
        Me.LBmain.BackColor = System.Drawing.Color.SteelBlue
        Me.LBmain.Dock = System.Windows.Forms.DockStyle.Top
        Me.LBmain.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LBmain.ForeColor = System.Drawing.Color.White
        Me.LBmain.Location = New System.Drawing.Point(0, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(420, 36)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "类别"
        Me.LBmain.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TVLB
        '
        Me.TVLB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TVLB.HideSelection = False
        Me.TVLB.Location = New System.Drawing.Point(0, 36)
        Me.TVLB.Name = "TVLB"
        Me.TVLB.Size = New System.Drawing.Size(290, 414)
        Me.TVLB.TabIndex = 1
        '
        'PanBtn
        '
        Me.PanBtn.Controls.Add(Me.Btnclose)
        Me.PanBtn.Controls.Add(Me.BtnOk)
        Me.PanBtn.Controls.Add(Me.BtnDown)
        Me.PanBtn.Controls.Add(Me.BtnUp)
        Me.PanBtn.Controls.Add(Me.BtnDel)
        Me.PanBtn.Controls.Add(Me.BtnChg)
        Me.PanBtn.Controls.Add(Me.BtnAdd_Son)
        Me.PanBtn.Controls.Add(Me.BtnAdd_Same)
        Me.PanBtn.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanBtn.Location = New System.Drawing.Point(290, 36)
        Me.PanBtn.Name = "PanBtn"
        Me.PanBtn.Size = New System.Drawing.Size(130, 414)
        Me.PanBtn.TabIndex = 2
        '
        'BtnAdd_Same
        '
        Me.BtnAdd_Same.Location = New System.Drawing.Point(10, 8)
        Me.BtnAdd_Same.Name = "BtnAdd_Same"
        Me.BtnAdd_Same.Size = New System.Drawing.Size(110, 32)
        Me.BtnAdd_Same.TabIndex = 0
        Me.BtnAdd_Same.Text = "&A 增加同级"
        '
        'BtnAdd_Son
        '
        Me.BtnAdd_Son.Location = New System.Drawing.Point(10, 46)
        Me.BtnAdd_Son.Name = "BtnAdd_Son"
        Me.BtnAdd_Son.Size = New System.Drawing.Size(110, 32)
        Me.BtnAdd_Son.TabIndex = 1
        Me.BtnAdd_Son.Text = "&S 增加下级"
        '
        'BtnChg
        '
        Me.BtnChg.Location = New System.Drawing.Point(10, 84)
        Me.BtnChg.Name = "BtnChg"
        Me.BtnChg.Size = New System.Drawing.Size(110, 32)
        Me.BtnChg.TabIndex = 2
        Me.BtnChg.Text = "&C 更名"
        '
        'BtnDel
        '
        Me.BtnDel.Location = New System.Drawing.Point(10, 122)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(110, 32)
        Me.BtnDel.TabIndex = 3
        Me.BtnDel.Text = "&D 删除"
        '
        'BtnUp
        '
        Me.BtnUp.Location = New System.Drawing.Point(10, 160)
        Me.BtnUp.Name = "BtnUp"
        Me.BtnUp.Size = New System.Drawing.Size(110, 32)
        Me.BtnUp.TabIndex = 4
        Me.BtnUp.Text = "&U 上移"
        '
        'BtnDown
        '
        Me.BtnDown.Location = New System.Drawing.Point(10, 198)
        Me.BtnDown.Name = "BtnDown"
        Me.BtnDown.Size = New System.Drawing.Size(110, 32)
        Me.BtnDown.TabIndex = 5
        Me.BtnDown.Text = "&N 下移"
        '
        'BtnOk
        '
        Me.BtnOk.Location = New System.Drawing.Point(10, 300)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(110, 32)
        Me.BtnOk.TabIndex = 6
        Me.BtnOk.Text = "&O 选择"
        '
        'Btnclose
        '
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Location = New System.Drawing.Point(10, 338)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(110, 32)
        Me.Btnclose.TabIndex = 7
        Me.Btnclose.Text = "关闭"
        '
        'frmlb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btnclose
        Me.ClientSize = New System.Drawing.Size(420, 450)
        Me.Controls.Add(Me.TVLB)
        Me.Controls.Add(Me.PanBtn)
        Me.Controls.Add(Me.LBmain)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmlb"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "类别"
        Me.PanBtn.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents TVLB As System.Windows.Forms.TreeView
    Friend WithEvents PanBtn As System.Windows.Forms.Panel
    Friend WithEvents BtnAdd_Same As System.Windows.Forms.Button
    Friend WithEvents BtnAdd_Son As System.Windows.Forms.Button
    Friend WithEvents BtnChg As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents BtnUp As System.Windows.Forms.Button
    Friend WithEvents BtnDown As System.Windows.Forms.Button
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents Btnclose As System.Windows.Forms.Button
End Class
