Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmqt_crj_find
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
        Me.Panmain = New System.Windows.Forms.Panel()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.Pan_find = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DTPrq1 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DTPrq2 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbjsfs = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbdjlx = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbStoreName = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txthykh = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Txtdjbh = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbgh = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtbz = New System.Windows.Forms.TextBox()
        Me.Pan_btn = New System.Windows.Forms.Panel()
        Me.BtnFind = New System.Windows.Forms.Button()
        Me.btnlook = New System.Windows.Forms.Button()
        Me.BtnPrn = New System.Windows.Forms.Button()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.Panmain.SuspendLayout()
        Me.Pan_find.SuspendLayout()
        Me.Pan_btn.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panmain
        '
        Me.Panmain.Controls.Add(Me.LBmain)
        Me.Panmain.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panmain.Size = New System.Drawing.Size(900, 36)
        Me.Panmain.BackColor = System.Drawing.Color.SteelBlue
        Me.Panmain.Name = "Panmain"
        '
        'LBmain
        '
        Me.LBmain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBmain.Text = "出入金记录查询"
        Me.LBmain.AutoSize = False
        Me.LBmain.Font = New System.Drawing.Font("宋体", 14!, System.Drawing.FontStyle.Bold)
        Me.LBmain.ForeColor = System.Drawing.Color.White
        Me.LBmain.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LBmain.Name = "LBmain"
        '
        'Pan_find
        '
        Me.Pan_find.Controls.Add(Me.txtbz)
        Me.Pan_find.Controls.Add(Me.Label9)
        Me.Pan_find.Controls.Add(Me.cmbgh)
        Me.Pan_find.Controls.Add(Me.Label8)
        Me.Pan_find.Controls.Add(Me.Txtdjbh)
        Me.Pan_find.Controls.Add(Me.Label7)
        Me.Pan_find.Controls.Add(Me.txthykh)
        Me.Pan_find.Controls.Add(Me.Label6)
        Me.Pan_find.Controls.Add(Me.cmbStoreName)
        Me.Pan_find.Controls.Add(Me.Label5)
        Me.Pan_find.Controls.Add(Me.cmbdjlx)
        Me.Pan_find.Controls.Add(Me.Label4)
        Me.Pan_find.Controls.Add(Me.cmbjsfs)
        Me.Pan_find.Controls.Add(Me.Label3)
        Me.Pan_find.Controls.Add(Me.DTPrq2)
        Me.Pan_find.Controls.Add(Me.Label2)
        Me.Pan_find.Controls.Add(Me.DTPrq1)
        Me.Pan_find.Controls.Add(Me.Label1)
        Me.Pan_find.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_find.Size = New System.Drawing.Size(900, 70)
        Me.Pan_find.Name = "Pan_find"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(5, 12)
        Me.Label1.Size = New System.Drawing.Size(40, 20)
        Me.Label1.Text = "日期:"
        Me.Label1.AutoSize = False
        Me.Label1.Name = "Label1"
        '
        'DTPrq1
        '
        Me.DTPrq1.Location = New System.Drawing.Point(45, 8)
        Me.DTPrq1.Size = New System.Drawing.Size(150, 21)
        Me.DTPrq1.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DTPrq1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPrq1.TabIndex = 0
        Me.DTPrq1.Name = "DTPrq1"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(198, 12)
        Me.Label2.Size = New System.Drawing.Size(20, 20)
        Me.Label2.Text = "至"
        Me.Label2.AutoSize = False
        Me.Label2.Name = "Label2"
        '
        'DTPrq2
        '
        Me.DTPrq2.Location = New System.Drawing.Point(218, 8)
        Me.DTPrq2.Size = New System.Drawing.Size(150, 21)
        Me.DTPrq2.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DTPrq2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPrq2.TabIndex = 1
        Me.DTPrq2.Name = "DTPrq2"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(378, 12)
        Me.Label3.Size = New System.Drawing.Size(60, 20)
        Me.Label3.Text = "结算方式:"
        Me.Label3.AutoSize = False
        Me.Label3.Name = "Label3"
        '
        'cmbjsfs
        '
        Me.cmbjsfs.Location = New System.Drawing.Point(438, 8)
        Me.cmbjsfs.Size = New System.Drawing.Size(110, 20)
        Me.cmbjsfs.TabIndex = 2
        Me.cmbjsfs.Name = "cmbjsfs"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(556, 12)
        Me.Label4.Size = New System.Drawing.Size(60, 20)
        Me.Label4.Text = "单据类型:"
        Me.Label4.AutoSize = False
        Me.Label4.Name = "Label4"
        '
        'cmbdjlx
        '
        Me.cmbdjlx.Location = New System.Drawing.Point(616, 8)
        Me.cmbdjlx.Size = New System.Drawing.Size(110, 20)
        Me.cmbdjlx.TabIndex = 3
        Me.cmbdjlx.Name = "cmbdjlx"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(734, 12)
        Me.Label5.Size = New System.Drawing.Size(40, 20)
        Me.Label5.Text = "门店:"
        Me.Label5.AutoSize = False
        Me.Label5.Name = "Label5"
        '
        'cmbStoreName
        '
        Me.cmbStoreName.Location = New System.Drawing.Point(774, 8)
        Me.cmbStoreName.Size = New System.Drawing.Size(115, 20)
        Me.cmbStoreName.TabIndex = 4
        Me.cmbStoreName.Name = "cmbStoreName"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(5, 42)
        Me.Label6.Size = New System.Drawing.Size(40, 20)
        Me.Label6.Text = "卡号:"
        Me.Label6.AutoSize = False
        Me.Label6.Name = "Label6"
        '
        'txthykh
        '
        Me.txthykh.Location = New System.Drawing.Point(45, 38)
        Me.txthykh.Size = New System.Drawing.Size(150, 21)
        Me.txthykh.TabIndex = 5
        Me.txthykh.Name = "txthykh"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(198, 42)
        Me.Label7.Size = New System.Drawing.Size(40, 20)
        Me.Label7.Text = "单号:"
        Me.Label7.AutoSize = False
        Me.Label7.Name = "Label7"
        '
        'Txtdjbh
        '
        Me.Txtdjbh.Location = New System.Drawing.Point(238, 38)
        Me.Txtdjbh.Size = New System.Drawing.Size(130, 21)
        Me.Txtdjbh.TabIndex = 6
        Me.Txtdjbh.Name = "Txtdjbh"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(378, 42)
        Me.Label8.Size = New System.Drawing.Size(40, 20)
        Me.Label8.Text = "工号:"
        Me.Label8.AutoSize = False
        Me.Label8.Name = "Label8"
        '
        'cmbgh
        '
        Me.cmbgh.Location = New System.Drawing.Point(438, 38)
        Me.cmbgh.Size = New System.Drawing.Size(110, 20)
        Me.cmbgh.TabIndex = 7
        Me.cmbgh.Name = "cmbgh"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(556, 42)
        Me.Label9.Size = New System.Drawing.Size(40, 20)
        Me.Label9.Text = "备注:"
        Me.Label9.AutoSize = False
        Me.Label9.Name = "Label9"
        '
        'txtbz
        '
        Me.txtbz.Location = New System.Drawing.Point(616, 38)
        Me.txtbz.Size = New System.Drawing.Size(273, 21)
        Me.txtbz.TabIndex = 8
        Me.txtbz.Name = "txtbz"
        '
        'Pan_btn
        '
        Me.Pan_btn.Controls.Add(Me.Btnclose)
        Me.Pan_btn.Controls.Add(Me.BtnPrn)
        Me.Pan_btn.Controls.Add(Me.btnlook)
        Me.Pan_btn.Controls.Add(Me.BtnFind)
        Me.Pan_btn.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Pan_btn.Size = New System.Drawing.Size(900, 45)
        Me.Pan_btn.Name = "Pan_btn"
        '
        'BtnFind
        '
        Me.BtnFind.Location = New System.Drawing.Point(10, 6)
        Me.BtnFind.Size = New System.Drawing.Size(100, 32)
        Me.BtnFind.Text = "查找"
        Me.BtnFind.TabIndex = 9
        Me.BtnFind.Name = "BtnFind"
        '
        'btnlook
        '
        Me.btnlook.Location = New System.Drawing.Point(120, 6)
        Me.btnlook.Size = New System.Drawing.Size(100, 32)
        Me.btnlook.Text = "查看单据"
        Me.btnlook.TabIndex = 10
        Me.btnlook.Name = "btnlook"
        '
        'BtnPrn
        '
        Me.BtnPrn.Location = New System.Drawing.Point(230, 6)
        Me.BtnPrn.Size = New System.Drawing.Size(100, 32)
        Me.BtnPrn.Text = "打印/导出"
        Me.BtnPrn.TabIndex = 11
        Me.BtnPrn.Name = "BtnPrn"
        '
        'Btnclose
        '
        Me.Btnclose.Location = New System.Drawing.Point(790, 6)
        Me.Btnclose.Size = New System.Drawing.Size(100, 32)
        Me.Btnclose.Text = "关闭"
        Me.Btnclose.TabIndex = 12
        Me.Btnclose.Name = "Btnclose"
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.BackgroundColor = System.Drawing.Color.White
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV.ReadOnly = True
        Me.DGV.TabIndex = 13
        Me.DGV.Name = "DGV"
        '
        'frmqt_crj_find
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 520)
        Me.KeyPreview = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "出入金记录查询"
        Me.KeyPreview = False
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.Pan_btn)
        Me.Controls.Add(Me.Pan_find)
        Me.Controls.Add(Me.Panmain)
        Me.Name = "frmqt_crj_find"
        Me.Panmain.ResumeLayout(False)
        Me.Panmain.PerformLayout()
        Me.Pan_find.ResumeLayout(False)
        Me.Pan_find.PerformLayout()
        Me.Pan_btn.ResumeLayout(False)
        Me.Pan_btn.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panmain As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents Pan_find As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DTPrq1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DTPrq2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbjsfs As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbdjlx As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbStoreName As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txthykh As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Txtdjbh As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbgh As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtbz As System.Windows.Forms.TextBox
    Friend WithEvents Pan_btn As System.Windows.Forms.Panel
    Friend WithEvents BtnFind As System.Windows.Forms.Button
    Friend WithEvents btnlook As System.Windows.Forms.Button
    Friend WithEvents BtnPrn As System.Windows.Forms.Button
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
End Class
