<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UC_find_windows_kh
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Txtbh = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txtmc = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Txtdh = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Txtdz = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CmbLb = New System.Windows.Forms.ComboBox()
        Me.BtnLb_GEt = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbstorename = New System.Windows.Forms.ComboBox()
        Me.lbf1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "客户编号:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txtbh
        '
        Me.Txtbh.Location = New System.Drawing.Point(84, 10)
        Me.Txtbh.Name = "Txtbh"
        Me.Txtbh.Size = New System.Drawing.Size(200, 25)
        Me.Txtbh.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(300, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "客户名称:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txtmc
        '
        Me.Txtmc.Location = New System.Drawing.Point(380, 10)
        Me.Txtmc.Name = "Txtmc"
        Me.Txtmc.Size = New System.Drawing.Size(200, 25)
        Me.Txtmc.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(4, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "电话手机:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txtdh
        '
        Me.Txtdh.Location = New System.Drawing.Point(84, 46)
        Me.Txtdh.Name = "Txtdh"
        Me.Txtdh.Size = New System.Drawing.Size(200, 25)
        Me.Txtdh.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(300, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "地址:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txtdz
        '
        Me.Txtdz.Location = New System.Drawing.Point(380, 46)
        Me.Txtdz.Name = "Txtdz"
        Me.Txtdz.Size = New System.Drawing.Size(200, 25)
        Me.Txtdz.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(4, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 20)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "类别:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbLb
        '
        Me.CmbLb.FormattingEnabled = True
        Me.CmbLb.Location = New System.Drawing.Point(84, 82)
        Me.CmbLb.Name = "CmbLb"
        Me.CmbLb.Size = New System.Drawing.Size(166, 23)
        Me.CmbLb.TabIndex = 9
        '
        'BtnLb_GEt
        '
        Me.BtnLb_GEt.Location = New System.Drawing.Point(252, 81)
        Me.BtnLb_GEt.Name = "BtnLb_GEt"
        Me.BtnLb_GEt.Size = New System.Drawing.Size(32, 25)
        Me.BtnLb_GEt.TabIndex = 10
        Me.BtnLb_GEt.TabStop = False
        Me.BtnLb_GEt.Text = "..."
        Me.BtnLb_GEt.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(300, 84)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 20)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "所属门店:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbstorename
        '
        Me.cmbstorename.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbstorename.FormattingEnabled = True
        Me.cmbstorename.Location = New System.Drawing.Point(380, 82)
        Me.cmbstorename.Name = "cmbstorename"
        Me.cmbstorename.Size = New System.Drawing.Size(200, 23)
        Me.cmbstorename.TabIndex = 12
        '
        'lbf1
        '
        Me.lbf1.AutoSize = True
        Me.lbf1.ForeColor = System.Drawing.Color.Blue
        Me.lbf1.Location = New System.Drawing.Point(84, 120)
        Me.lbf1.Name = "lbf1"
        Me.lbf1.Size = New System.Drawing.Size(300, 15)
        Me.lbf1.TabIndex = 13
        Me.lbf1.Text = "F1:焦点到查询框  录入条件后回车即查询"
        '
        'UC_find_windows_kh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lbf1)
        Me.Controls.Add(Me.cmbstorename)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.BtnLb_GEt)
        Me.Controls.Add(Me.CmbLb)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Txtdz)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Txtdh)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Txtmc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Txtbh)
        Me.Controls.Add(Me.Label1)
        Me.Name = "UC_find_windows_kh"
        Me.Size = New System.Drawing.Size(623, 168)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txtbh As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txtmc As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Txtdh As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Txtdz As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CmbLb As System.Windows.Forms.ComboBox
    Friend WithEvents BtnLb_GEt As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbstorename As System.Windows.Forms.ComboBox
    Friend WithEvents lbf1 As System.Windows.Forms.Label

End Class
