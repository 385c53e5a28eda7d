Option Compare Text
Namespace Screen2
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmscreen2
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
            Me.components = New System.ComponentModel.Container()
            Me.Panleft = New System.Windows.Forms.Panel()
            Me.DGV = New System.Windows.Forms.DataGridView()
            Me.lbhjje = New System.Windows.Forms.Label()
            Me.Pic = New System.Windows.Forms.PictureBox()
            Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
            Me.Panleft.SuspendLayout()
            CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Pic, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'Panleft
            '
            Me.Panleft.Controls.Add(Me.DGV)
            Me.Panleft.Controls.Add(Me.lbhjje)
            Me.Panleft.Dock = System.Windows.Forms.DockStyle.Left
            Me.Panleft.Location = New System.Drawing.Point(0, 0)
            Me.Panleft.Name = "Panleft"
            Me.Panleft.Size = New System.Drawing.Size(560, 600)
            Me.Panleft.TabIndex = 0
            '
            'DGV
            '
            Me.DGV.AllowUserToAddRows = False
            Me.DGV.AllowUserToDeleteRows = False
            Me.DGV.BackgroundColor = System.Drawing.Color.White
            Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
            Me.DGV.Dock = System.Windows.Forms.DockStyle.Fill
            Me.DGV.Font = New System.Drawing.Font("宋体", 12.0!)
            Me.DGV.Location = New System.Drawing.Point(0, 0)
            Me.DGV.Name = "DGV"
            Me.DGV.ReadOnly = True
            Me.DGV.RowHeadersVisible = False
            Me.DGV.Size = New System.Drawing.Size(560, 520)
            Me.DGV.TabIndex = 0
            '
            'lbhjje
            '
            Me.lbhjje.BackColor = System.Drawing.Color.Black
            Me.lbhjje.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.lbhjje.Font = New System.Drawing.Font("宋体", 36.0!, System.Drawing.FontStyle.Bold)
            Me.lbhjje.ForeColor = System.Drawing.Color.Lime
            Me.lbhjje.Location = New System.Drawing.Point(0, 520)
            Me.lbhjje.Name = "lbhjje"
            Me.lbhjje.Size = New System.Drawing.Size(560, 80)
            Me.lbhjje.TabIndex = 1
            Me.lbhjje.Text = "￥0.00"
            Me.lbhjje.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'Pic
            '
            Me.Pic.BackColor = System.Drawing.Color.White
            Me.Pic.Dock = System.Windows.Forms.DockStyle.Fill
            Me.Pic.Location = New System.Drawing.Point(560, 0)
            Me.Pic.Name = "Pic"
            Me.Pic.Size = New System.Drawing.Size(440, 600)
            Me.Pic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
            Me.Pic.TabIndex = 2
            Me.Pic.TabStop = False
            '
            'Timer1
            '
            Me.Timer1.Interval = 3000
            '
            'frmscreen2
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(1000, 600)
            Me.Controls.Add(Me.Pic)
            Me.Controls.Add(Me.Panleft)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            Me.Name = "frmscreen2"
            Me.ShowInTaskbar = False
            Me.Text = "第二屏"
            Me.Panleft.ResumeLayout(False)
            CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Pic, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents Panleft As System.Windows.Forms.Panel
        Friend WithEvents DGV As System.Windows.Forms.DataGridView
        Friend WithEvents lbhjje As System.Windows.Forms.Label
        Friend WithEvents Pic As System.Windows.Forms.PictureBox
        Friend WithEvents Timer1 As System.Windows.Forms.Timer
    End Class
End Namespace
