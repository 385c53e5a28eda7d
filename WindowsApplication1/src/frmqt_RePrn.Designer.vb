Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmqt_RePrn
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
        Me.DTPrq1 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DTPrq2 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtdjbh = New System.Windows.Forms.TextBox()
        Me.btnfind = New System.Windows.Forms.Button()
        Me.PanBottom = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnok = New System.Windows.Forms.Button()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.PanTop.SuspendLayout()
        Me.PanBottom.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanTop
        '
        Me.PanTop.Controls.Add(Me.btnfind)
        Me.PanTop.Controls.Add(Me.txtdjbh)
        Me.PanTop.Controls.Add(Me.Label3)
        Me.PanTop.Controls.Add(Me.DTPrq2)
        Me.PanTop.Controls.Add(Me.Label2)
        Me.PanTop.Controls.Add(Me.DTPrq1)
        Me.PanTop.Controls.Add(Me.Label1)
        Me.PanTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanTop.Size = New System.Drawing.Size(760, 45)
        Me.PanTop.Name = "PanTop"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(5, 15)
        Me.Label1.Size = New System.Drawing.Size(40, 20)
        Me.Label1.Text = "日期:"
        Me.Label1.AutoSize = False
        Me.Label1.Name = "Label1"
        '
        'DTPrq1
        '
        Me.DTPrq1.Location = New System.Drawing.Point(45, 11)
        Me.DTPrq1.Size = New System.Drawing.Size(150, 21)
        Me.DTPrq1.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DTPrq1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPrq1.TabIndex = 0
        Me.DTPrq1.Name = "DTPrq1"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(200, 15)
        Me.Label2.Size = New System.Drawing.Size(20, 20)
        Me.Label2.Text = "至"
        Me.Label2.AutoSize = False
        Me.Label2.Name = "Label2"
        '
        'DTPrq2
        '
        Me.DTPrq2.Location = New System.Drawing.Point(220, 11)
        Me.DTPrq2.Size = New System.Drawing.Size(150, 21)
        Me.DTPrq2.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DTPrq2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPrq2.TabIndex = 1
        Me.DTPrq2.Name = "DTPrq2"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(380, 15)
        Me.Label3.Size = New System.Drawing.Size(60, 20)
        Me.Label3.Text = "单据编号:"
        Me.Label3.AutoSize = False
        Me.Label3.Name = "Label3"
        '
        'txtdjbh
        '
        Me.txtdjbh.Location = New System.Drawing.Point(440, 11)
        Me.txtdjbh.Size = New System.Drawing.Size(150, 21)
        Me.txtdjbh.TabIndex = 2
        Me.txtdjbh.Name = "txtdjbh"
        '
        'btnfind
        '
        Me.btnfind.Location = New System.Drawing.Point(600, 7)
        Me.btnfind.Size = New System.Drawing.Size(80, 30)
        Me.btnfind.Text = "查找"
        Me.btnfind.TabIndex = 3
        Me.btnfind.Name = "btnfind"
        '
        'PanBottom
        '
        Me.PanBottom.Controls.Add(Me.btncancel)
        Me.PanBottom.Controls.Add(Me.btnok)
        Me.PanBottom.Controls.Add(Me.Label4)
        Me.PanBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanBottom.Size = New System.Drawing.Size(760, 50)
        Me.PanBottom.Name = "PanBottom"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(5, 18)
        Me.Label4.Size = New System.Drawing.Size(420, 20)
        Me.Label4.Text = "可按住 Ctrl 或 Shift 选择多张单据"
        Me.Label4.AutoSize = False
        Me.Label4.Name = "Label4"
        '
        'btnok
        '
        Me.btnok.Location = New System.Drawing.Point(480, 8)
        Me.btnok.Size = New System.Drawing.Size(130, 34)
        Me.btnok.Text = "打印 F2"
        Me.btnok.Font = New System.Drawing.Font("宋体", 10!)
        Me.btnok.TabIndex = 4
        Me.btnok.Name = "btnok"
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(620, 8)
        Me.btncancel.Size = New System.Drawing.Size(130, 34)
        Me.btncancel.Text = "取消 Esc"
        Me.btncancel.Font = New System.Drawing.Font("宋体", 10!)
        Me.btncancel.TabIndex = 5
        Me.btncancel.Name = "btncancel"
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.BackgroundColor = System.Drawing.Color.White
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV.MultiSelect = True
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.RowHeadersVisible = False
        Me.DGV.TabIndex = 6
        Me.DGV.Name = "DGV"
        '
        'frmqt_RePrn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 450)
        Me.KeyPreview = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "重复打印小票"
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.PanBottom)
        Me.Controls.Add(Me.PanTop)
        Me.Name = "frmqt_RePrn"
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
    Friend WithEvents DTPrq1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DTPrq2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtdjbh As System.Windows.Forms.TextBox
    Friend WithEvents btnfind As System.Windows.Forms.Button
    Friend WithEvents PanBottom As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
End Class
