<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UC_find_windows_hy
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.txthykh = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txthyxm = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txthysj = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.CmbhyLb = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "会员卡号"
        '
        'txthykh
        '
        Me.txthykh.Location = New System.Drawing.Point(62, 4)
        Me.txthykh.Name = "txthykh"
        Me.txthykh.Size = New System.Drawing.Size(120, 21)
        Me.txthykh.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(190, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "姓名"
        '
        'txthyxm
        '
        Me.txthyxm.Location = New System.Drawing.Point(225, 4)
        Me.txthyxm.Name = "txthyxm"
        Me.txthyxm.Size = New System.Drawing.Size(100, 21)
        Me.txthyxm.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(333, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "手机/电话"
        '
        'txthysj
        '
        Me.txthysj.Location = New System.Drawing.Point(398, 4)
        Me.txthysj.Name = "txthysj"
        Me.txthysj.Size = New System.Drawing.Size(110, 21)
        Me.txthysj.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(516, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "会员类别"
        '
        'CmbhyLb
        '
        Me.CmbhyLb.FormattingEnabled = True
        Me.CmbhyLb.Location = New System.Drawing.Point(575, 4)
        Me.CmbhyLb.Name = "CmbhyLb"
        Me.CmbhyLb.Size = New System.Drawing.Size(110, 20)
        Me.CmbhyLb.TabIndex = 3
        '
        'UC_find_windows_hy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txthykh)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txthyxm)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txthysj)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CmbhyLb)
        Me.Name = "UC_find_windows_hy"
        Me.Size = New System.Drawing.Size(692, 30)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txthykh As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txthyxm As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txthysj As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CmbhyLb As System.Windows.Forms.ComboBox
End Class
