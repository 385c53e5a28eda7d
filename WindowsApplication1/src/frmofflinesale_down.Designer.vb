<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmofflinesale_down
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbinfo = New System.Windows.Forms.Label()
        Me.PB = New System.Windows.Forms.ProgressBar()
        Me.Panmain = New System.Windows.Forms.Panel()
        Me.LBmain = New System.Windows.Forms.Label()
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
        Me.DGV.RowHeadersVisible = False
        Me.DGV.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbinfo)
        Me.Panel1.Controls.Add(Me.PB)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Size = New System.Drawing.Size(800, 56)
        '
        'lbinfo
        '
        Me.lbinfo.Name = "lbinfo"
        Me.lbinfo.AutoSize = True
        Me.lbinfo.Location = New System.Drawing.Point(10, 8)
        Me.lbinfo.Text = ""
        '
        'PB
        '
        Me.PB.Name = "PB"
        Me.PB.Location = New System.Drawing.Point(10, 28)
        Me.PB.Size = New System.Drawing.Size(440, 18)
        '
        'Panmain
        '
        Me.Panmain.Controls.Add(Me.LBmain)
        Me.Panmain.Name = "Panmain"
        Me.Panmain.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panmain.Size = New System.Drawing.Size(800, 36)
        Me.Panmain.BackColor = System.Drawing.Color.SteelBlue
        '
        'LBmain
        '
        Me.LBmain.Name = "LBmain"
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 13.0!, System.Drawing.FontStyle.Bold)
        Me.LBmain.ForeColor = System.Drawing.Color.White
        Me.LBmain.Location = New System.Drawing.Point(10, 9)
        Me.LBmain.Text = "正在从主机下载断网销售资料，请稍等……"
        '
        'frmofflinesale_down
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panmain)
        Me.Name = "frmofflinesale_down"
        Me.ClientSize = New System.Drawing.Size(460, 480)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "下载断网销售资料"
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbinfo As System.Windows.Forms.Label
    Friend WithEvents PB As System.Windows.Forms.ProgressBar
    Friend WithEvents Panmain As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
End Class
