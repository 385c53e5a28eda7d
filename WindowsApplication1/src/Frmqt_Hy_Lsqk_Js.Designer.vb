Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmqt_Hy_Lsqk_Js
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
        Me.PanTop = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txthykh = New System.Windows.Forms.TextBox()
        Me.btnfind = New System.Windows.Forms.Button()
        Me.lbhyinfo = New System.Windows.Forms.Label()
        Me.PanBottom = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbhjje = New System.Windows.Forms.Label()
        Me.btnjs = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.PanTop.SuspendLayout()
        Me.PanBottom.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanTop
        '
        Me.PanTop.Controls.Add(Me.lbhyinfo)
        Me.PanTop.Controls.Add(Me.btnfind)
        Me.PanTop.Controls.Add(Me.txthykh)
        Me.PanTop.Controls.Add(Me.Label1)
        Me.PanTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanTop.Size = New System.Drawing.Size(720, 75)
        Me.PanTop.Name = "PanTop"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(5, 14)
        Me.Label1.Size = New System.Drawing.Size(65, 20)
        Me.Label1.Text = "会员卡号:"
        Me.Label1.AutoSize = False
        Me.Label1.Name = "Label1"
        '
        'txthykh
        '
        Me.txthykh.Location = New System.Drawing.Point(70, 10)
        Me.txthykh.Size = New System.Drawing.Size(160, 21)
        Me.txthykh.TabIndex = 0
        Me.txthykh.Name = "txthykh"
        '
        'btnfind
        '
        Me.btnfind.Location = New System.Drawing.Point(240, 6)
        Me.btnfind.Size = New System.Drawing.Size(80, 28)
        Me.btnfind.Text = "查找"
        Me.btnfind.TabIndex = 1
        Me.btnfind.Name = "btnfind"
        '
        'lbhyinfo
        '
        Me.lbhyinfo.Location = New System.Drawing.Point(5, 45)
        Me.lbhyinfo.Size = New System.Drawing.Size(710, 22)
        Me.lbhyinfo.Text = ""
        Me.lbhyinfo.AutoSize = False
        Me.lbhyinfo.Name = "lbhyinfo"
        '
        'PanBottom
        '
        Me.PanBottom.Controls.Add(Me.btnclose)
        Me.PanBottom.Controls.Add(Me.btnjs)
        Me.PanBottom.Controls.Add(Me.lbhjje)
        Me.PanBottom.Controls.Add(Me.Label2)
        Me.PanBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanBottom.Size = New System.Drawing.Size(720, 55)
        Me.PanBottom.Name = "PanBottom"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(5, 18)
        Me.Label2.Size = New System.Drawing.Size(100, 22)
        Me.Label2.Text = "欠款合计:"
        Me.Label2.AutoSize = False
        Me.Label2.Font = New System.Drawing.Font("宋体", 12!)
        Me.Label2.Name = "Label2"
        '
        'lbhjje
        '
        Me.lbhjje.Location = New System.Drawing.Point(105, 13)
        Me.lbhjje.Size = New System.Drawing.Size(160, 30)
        Me.lbhjje.Text = "0"
        Me.lbhjje.AutoSize = False
        Me.lbhjje.Font = New System.Drawing.Font("宋体", 16!, System.Drawing.FontStyle.Bold)
        Me.lbhjje.ForeColor = System.Drawing.Color.Red
        Me.lbhjje.Name = "lbhjje"
        '
        'btnjs
        '
        Me.btnjs.Location = New System.Drawing.Point(450, 10)
        Me.btnjs.Size = New System.Drawing.Size(130, 36)
        Me.btnjs.Text = "结清欠款 F2"
        Me.btnjs.Font = New System.Drawing.Font("宋体", 10!)
        Me.btnjs.TabIndex = 2
        Me.btnjs.Name = "btnjs"
        '
        'btnclose
        '
        Me.btnclose.Location = New System.Drawing.Point(585, 10)
        Me.btnclose.Size = New System.Drawing.Size(130, 36)
        Me.btnclose.Text = "关闭 Esc"
        Me.btnclose.Font = New System.Drawing.Font("宋体", 10!)
        Me.btnclose.TabIndex = 3
        Me.btnclose.Name = "btnclose"
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.BackgroundColor = System.Drawing.Color.White
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV.RowHeadersVisible = False
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.TabIndex = 4
        Me.DGV.Name = "DGV"
        '
        'Frmqt_Hy_Lsqk_Js
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(720, 420)
        Me.KeyPreview = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "会员欠款结算"
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.PanBottom)
        Me.Controls.Add(Me.PanTop)
        Me.Name = "Frmqt_Hy_Lsqk_Js"
        Me.PanTop.ResumeLayout(False)
        Me.PanTop.PerformLayout()
        Me.PanBottom.ResumeLayout(False)
        Me.PanBottom.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanTop As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txthykh As System.Windows.Forms.TextBox
    Friend WithEvents btnfind As System.Windows.Forms.Button
    Friend WithEvents lbhyinfo As System.Windows.Forms.Label
    Friend WithEvents PanBottom As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbhjje As System.Windows.Forms.Label
    Friend WithEvents btnjs As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
End Class
