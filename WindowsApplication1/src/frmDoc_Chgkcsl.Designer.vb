<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDoc_Chgkcsl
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
        Me.PanTop = New System.Windows.Forms.Panel()
        Me.lbsp = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbck = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txtcbj = New System.Windows.Forms.TextBox()
        Me.lbmode = New System.Windows.Forms.Label()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbhj = New System.Windows.Forms.Label()
        Me.Btnsave = New System.Windows.Forms.Button()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.PanTop.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanTop
        '
        Me.PanTop.Controls.Add(Me.lbsp)
        Me.PanTop.Controls.Add(Me.Label1)
        Me.PanTop.Controls.Add(Me.cmbck)
        Me.PanTop.Controls.Add(Me.Label2)
        Me.PanTop.Controls.Add(Me.Txtcbj)
        Me.PanTop.Controls.Add(Me.lbmode)
        Me.PanTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanTop.Location = New System.Drawing.Point(0, 0)
        Me.PanTop.Name = "PanTop"
        Me.PanTop.Size = New System.Drawing.Size(600, 105)
        Me.PanTop.TabIndex = 0
        '
        'lbsp
        '
        Me.lbsp.Location = New System.Drawing.Point(12, 10)
        Me.lbsp.Name = "lbsp"
        Me.lbsp.Size = New System.Drawing.Size(570, 20)
        Me.lbsp.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "仓库:"
        '
        'cmbck
        '
        Me.cmbck.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbck.Location = New System.Drawing.Point(62, 38)
        Me.cmbck.Name = "cmbck"
        Me.cmbck.Size = New System.Drawing.Size(180, 23)
        Me.cmbck.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(270, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "成本单价:"
        '
        'Txtcbj
        '
        Me.Txtcbj.Location = New System.Drawing.Point(350, 38)
        Me.Txtcbj.Name = "Txtcbj"
        Me.Txtcbj.Size = New System.Drawing.Size(120, 25)
        Me.Txtcbj.TabIndex = 4
        Me.Txtcbj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbmode
        '
        Me.lbmode.ForeColor = System.Drawing.Color.Blue
        Me.lbmode.Location = New System.Drawing.Point(12, 70)
        Me.lbmode.Name = "lbmode"
        Me.lbmode.Size = New System.Drawing.Size(570, 32)
        Me.lbmode.TabIndex = 5
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV.Location = New System.Drawing.Point(0, 105)
        Me.DGV.Name = "DGV"
        Me.DGV.RowHeadersVisible = False
        Me.DGV.Size = New System.Drawing.Size(600, 300)
        Me.DGV.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbhj)
        Me.Panel1.Controls.Add(Me.Btnsave)
        Me.Panel1.Controls.Add(Me.Btnclose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 405)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(600, 55)
        Me.Panel1.TabIndex = 2
        '
        'lbhj
        '
        Me.lbhj.AutoSize = True
        Me.lbhj.Location = New System.Drawing.Point(12, 20)
        Me.lbhj.Name = "lbhj"
        Me.lbhj.Size = New System.Drawing.Size(0, 15)
        Me.lbhj.TabIndex = 0
        '
        'Btnsave
        '
        Me.Btnsave.Location = New System.Drawing.Point(372, 10)
        Me.Btnsave.Name = "Btnsave"
        Me.Btnsave.Size = New System.Drawing.Size(105, 36)
        Me.Btnsave.TabIndex = 1
        Me.Btnsave.Text = "&S 保存"
        Me.Btnsave.UseVisualStyleBackColor = True
        '
        'Btnclose
        '
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Location = New System.Drawing.Point(485, 10)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(105, 36)
        Me.Btnclose.TabIndex = 2
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'frmDoc_Chgkcsl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btnclose
        Me.ClientSize = New System.Drawing.Size(600, 460)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.PanTop)
        Me.Controls.Add(Me.Panel1)
        Me.MinimizeBox = False
        Me.Name = "frmDoc_Chgkcsl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "更改商品库存数量"
        Me.PanTop.ResumeLayout(False)
        Me.PanTop.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanTop As System.Windows.Forms.Panel
    Friend WithEvents lbsp As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbck As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txtcbj As System.Windows.Forms.TextBox
    Friend WithEvents lbmode As System.Windows.Forms.Label
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbhj As System.Windows.Forms.Label
    Friend WithEvents Btnsave As System.Windows.Forms.Button
    Friend WithEvents Btnclose As System.Windows.Forms.Button
End Class
