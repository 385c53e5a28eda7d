<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDgv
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
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.PanBtn = New System.Windows.Forms.Panel()
        Me.BtnLook = New System.Windows.Forms.Button()
        Me.BtnPrn = New System.Windows.Forms.Button()
        Me.Btnclose = New System.Windows.Forms.Button()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.LBmain.Size = New System.Drawing.Size(860, 36)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "单据"
        Me.LBmain.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.BackgroundColor = System.Drawing.Color.White
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV.Location = New System.Drawing.Point(0, 36)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowTemplate.Height = 23
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.Size = New System.Drawing.Size(860, 400)
        Me.DGV.TabIndex = 1
        '
        'PanBtn
        '
        Me.PanBtn.Controls.Add(Me.BtnLook)
        Me.PanBtn.Controls.Add(Me.BtnPrn)
        Me.PanBtn.Controls.Add(Me.Btnclose)
        Me.PanBtn.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanBtn.Location = New System.Drawing.Point(0, 436)
        Me.PanBtn.Name = "PanBtn"
        Me.PanBtn.Size = New System.Drawing.Size(860, 48)
        Me.PanBtn.TabIndex = 2
        '
        'BtnLook
        '
        Me.BtnLook.Location = New System.Drawing.Point(12, 8)
        Me.BtnLook.Name = "BtnLook"
        Me.BtnLook.Size = New System.Drawing.Size(110, 32)
        Me.BtnLook.TabIndex = 0
        Me.BtnLook.Text = "&L 查看单据"
        '
        'BtnPrn
        '
        Me.BtnPrn.Location = New System.Drawing.Point(130, 8)
        Me.BtnPrn.Name = "BtnPrn"
        Me.BtnPrn.Size = New System.Drawing.Size(110, 32)
        Me.BtnPrn.TabIndex = 1
        Me.BtnPrn.Text = "&P 打印、导出"
        '
        'Btnclose
        '
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Location = New System.Drawing.Point(248, 8)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(110, 32)
        Me.Btnclose.TabIndex = 2
        Me.Btnclose.Text = "&X 关闭"
        '
        'frmDgv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btnclose
        Me.ClientSize = New System.Drawing.Size(860, 484)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.PanBtn)
        Me.Controls.Add(Me.LBmain)
        Me.KeyPreview = True
        Me.Name = "frmDgv"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "单据"
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanBtn.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents PanBtn As System.Windows.Forms.Panel
    Friend WithEvents BtnLook As System.Windows.Forms.Button
    Friend WithEvents BtnPrn As System.Windows.Forms.Button
    Friend WithEvents Btnclose As System.Windows.Forms.Button
End Class
