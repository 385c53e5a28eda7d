Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmqt_dj_info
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
        Me.lbinfo = New System.Windows.Forms.Label()
        Me.PanBottom = New System.Windows.Forms.Panel()
        Me.PanTh = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtthyy = New System.Windows.Forms.TextBox()
        Me.btnth_all = New System.Windows.Forms.Button()
        Me.btnth_select = New System.Windows.Forms.Button()
        Me.btnprn = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.PanTop.SuspendLayout()
        Me.PanBottom.SuspendLayout()
        Me.PanTh.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanTop
        '
        Me.PanTop.Controls.Add(Me.lbinfo)
        Me.PanTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanTop.Size = New System.Drawing.Size(860, 110)
        Me.PanTop.Name = "PanTop"
        '
        'lbinfo
        '
        Me.lbinfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbinfo.Text = ""
        Me.lbinfo.AutoSize = False
        Me.lbinfo.Font = New System.Drawing.Font("宋体", 10!)
        Me.lbinfo.Name = "lbinfo"
        '
        'PanBottom
        '
        Me.PanBottom.Controls.Add(Me.btnclose)
        Me.PanBottom.Controls.Add(Me.btnprn)
        Me.PanBottom.Controls.Add(Me.PanTh)
        Me.PanBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanBottom.Size = New System.Drawing.Size(860, 50)
        Me.PanBottom.Name = "PanBottom"
        '
        'PanTh
        '
        Me.PanTh.Controls.Add(Me.btnth_select)
        Me.PanTh.Controls.Add(Me.btnth_all)
        Me.PanTh.Controls.Add(Me.txtthyy)
        Me.PanTh.Controls.Add(Me.Label1)
        Me.PanTh.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanTh.Size = New System.Drawing.Size(620, 50)
        Me.PanTh.Name = "PanTh"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(5, 17)
        Me.Label1.Size = New System.Drawing.Size(70, 20)
        Me.Label1.Text = "退货原因:"
        Me.Label1.AutoSize = False
        Me.Label1.Name = "Label1"
        '
        'txtthyy
        '
        Me.txtthyy.Location = New System.Drawing.Point(75, 13)
        Me.txtthyy.Size = New System.Drawing.Size(200, 21)
        Me.txtthyy.TabIndex = 0
        Me.txtthyy.Name = "txtthyy"
        '
        'btnth_all
        '
        Me.btnth_all.Location = New System.Drawing.Point(285, 8)
        Me.btnth_all.Size = New System.Drawing.Size(150, 34)
        Me.btnth_all.Text = "整单退货"
        Me.btnth_all.Font = New System.Drawing.Font("宋体", 10!)
        Me.btnth_all.TabIndex = 1
        Me.btnth_all.Name = "btnth_all"
        '
        'btnth_select
        '
        Me.btnth_select.Location = New System.Drawing.Point(445, 8)
        Me.btnth_select.Size = New System.Drawing.Size(165, 34)
        Me.btnth_select.Text = "退货(本次退货数)"
        Me.btnth_select.Font = New System.Drawing.Font("宋体", 10!)
        Me.btnth_select.TabIndex = 2
        Me.btnth_select.Name = "btnth_select"
        '
        'btnprn
        '
        Me.btnprn.Location = New System.Drawing.Point(630, 8)
        Me.btnprn.Size = New System.Drawing.Size(100, 34)
        Me.btnprn.Text = "打印小票"
        Me.btnprn.Font = New System.Drawing.Font("宋体", 10!)
        Me.btnprn.TabIndex = 3
        Me.btnprn.Name = "btnprn"
        '
        'btnclose
        '
        Me.btnclose.Location = New System.Drawing.Point(745, 8)
        Me.btnclose.Size = New System.Drawing.Size(100, 34)
        Me.btnclose.Text = "关闭 Esc"
        Me.btnclose.Font = New System.Drawing.Font("宋体", 10!)
        Me.btnclose.TabIndex = 4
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
        Me.DGV.TabIndex = 5
        Me.DGV.Name = "DGV"
        '
        'Frmqt_dj_info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 480)
        Me.KeyPreview = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "零售单据"
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.PanBottom)
        Me.Controls.Add(Me.PanTop)
        Me.Name = "Frmqt_dj_info"
        Me.PanTop.ResumeLayout(False)
        Me.PanTop.PerformLayout()
        Me.PanBottom.ResumeLayout(False)
        Me.PanBottom.PerformLayout()
        Me.PanTh.ResumeLayout(False)
        Me.PanTh.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanTop As System.Windows.Forms.Panel
    Friend WithEvents lbinfo As System.Windows.Forms.Label
    Friend WithEvents PanBottom As System.Windows.Forms.Panel
    Friend WithEvents PanTh As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtthyy As System.Windows.Forms.TextBox
    Friend WithEvents btnth_all As System.Windows.Forms.Button
    Friend WithEvents btnth_select As System.Windows.Forms.Button
    Friend WithEvents btnprn As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
End Class
