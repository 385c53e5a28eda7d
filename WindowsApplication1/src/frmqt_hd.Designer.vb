<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmqt_hd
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.Pan_btn = New System.Windows.Forms.Panel()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.BtnLook = New System.Windows.Forms.Button()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.btnfirst = New System.Windows.Forms.Button()
        Me.btnup = New System.Windows.Forms.Button()
        Me.btndown = New System.Windows.Forms.Button()
        Me.btnend = New System.Windows.Forms.Button()
        Me.BtnRefresh = New System.Windows.Forms.Button()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.Panmain = New System.Windows.Forms.Panel()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip_add = New System.Windows.Forms.ContextMenuStrip(Me.components)
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.DGV)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'DGV
        '
        Me.DGV.Name = "DGV"
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.ReadOnly = True
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.RowTemplate.Height = 23
        Me.DGV.MultiSelect = False
        '
        'Pan_btn
        '
        Me.Pan_btn.Controls.Add(Me.BtnAdd)
        Me.Pan_btn.Controls.Add(Me.BtnLook)
        Me.Pan_btn.Controls.Add(Me.BtnDel)
        Me.Pan_btn.Controls.Add(Me.btnfirst)
        Me.Pan_btn.Controls.Add(Me.btnup)
        Me.Pan_btn.Controls.Add(Me.btndown)
        Me.Pan_btn.Controls.Add(Me.btnend)
        Me.Pan_btn.Controls.Add(Me.BtnRefresh)
        Me.Pan_btn.Controls.Add(Me.Btnclose)
        Me.Pan_btn.Name = "Pan_btn"
        Me.Pan_btn.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_btn.Size = New System.Drawing.Size(800, 40)
        '
        'BtnAdd
        '
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Location = New System.Drawing.Point(4, 6)
        Me.BtnAdd.Size = New System.Drawing.Size(80, 28)
        Me.BtnAdd.Text = "新增▼"
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'BtnLook
        '
        Me.BtnLook.Name = "BtnLook"
        Me.BtnLook.Location = New System.Drawing.Point(88, 6)
        Me.BtnLook.Size = New System.Drawing.Size(80, 28)
        Me.BtnLook.Text = "查看/更改"
        Me.BtnLook.UseVisualStyleBackColor = True
        '
        'BtnDel
        '
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Location = New System.Drawing.Point(172, 6)
        Me.BtnDel.Size = New System.Drawing.Size(80, 28)
        Me.BtnDel.Text = "删除"
        Me.BtnDel.UseVisualStyleBackColor = True
        '
        'btnfirst
        '
        Me.btnfirst.Name = "btnfirst"
        Me.btnfirst.Location = New System.Drawing.Point(270, 6)
        Me.btnfirst.Size = New System.Drawing.Size(60, 28)
        Me.btnfirst.Text = "置顶"
        Me.btnfirst.UseVisualStyleBackColor = True
        '
        'btnup
        '
        Me.btnup.Name = "btnup"
        Me.btnup.Location = New System.Drawing.Point(334, 6)
        Me.btnup.Size = New System.Drawing.Size(60, 28)
        Me.btnup.Text = "上移"
        Me.btnup.UseVisualStyleBackColor = True
        '
        'btndown
        '
        Me.btndown.Name = "btndown"
        Me.btndown.Location = New System.Drawing.Point(398, 6)
        Me.btndown.Size = New System.Drawing.Size(60, 28)
        Me.btndown.Text = "下移"
        Me.btndown.UseVisualStyleBackColor = True
        '
        'btnend
        '
        Me.btnend.Name = "btnend"
        Me.btnend.Location = New System.Drawing.Point(462, 6)
        Me.btnend.Size = New System.Drawing.Size(60, 28)
        Me.btnend.Text = "置底"
        Me.btnend.UseVisualStyleBackColor = True
        '
        'BtnRefresh
        '
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Location = New System.Drawing.Point(540, 6)
        Me.BtnRefresh.Size = New System.Drawing.Size(70, 28)
        Me.BtnRefresh.Text = "刷新"
        Me.BtnRefresh.UseVisualStyleBackColor = True
        '
        'Btnclose
        '
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Location = New System.Drawing.Point(614, 6)
        Me.Btnclose.Size = New System.Drawing.Size(70, 28)
        Me.Btnclose.Text = "关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'Panmain
        '
        Me.Panmain.Controls.Add(Me.LBmain)
        Me.Panmain.Controls.Add(Me.Label1)
        Me.Panmain.Name = "Panmain"
        Me.Panmain.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panmain.Size = New System.Drawing.Size(800, 36)
        Me.Panmain.BackColor = System.Drawing.Color.SteelBlue
        '
        'LBmain
        '
        Me.LBmain.Name = "LBmain"
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold)
        Me.LBmain.ForeColor = System.Drawing.Color.White
        Me.LBmain.Location = New System.Drawing.Point(10, 8)
        Me.LBmain.Text = "零售活动"
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(200, 14)
        Me.Label1.Text = "参加顺序在前的活动优先参加"
        '
        'ContextMenuStrip_add
        '
        Me.ContextMenuStrip_add.Name = "ContextMenuStrip_add"
        Me.ContextMenuStrip_add.Size = New System.Drawing.Size(180, 26)
        '
        'frmqt_hd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Pan_btn)
        Me.Controls.Add(Me.Panmain)
        Me.Name = "frmqt_hd"
        Me.ClientSize = New System.Drawing.Size(900, 520)
        Me.KeyPreview = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "零售活动"
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents Pan_btn As System.Windows.Forms.Panel
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents BtnLook As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents btnfirst As System.Windows.Forms.Button
    Friend WithEvents btnup As System.Windows.Forms.Button
    Friend WithEvents btndown As System.Windows.Forms.Button
    Friend WithEvents btnend As System.Windows.Forms.Button
    Friend WithEvents BtnRefresh As System.Windows.Forms.Button
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents Panmain As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip_add As System.Windows.Forms.ContextMenuStrip
End Class
