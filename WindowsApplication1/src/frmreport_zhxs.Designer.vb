<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmreport_zhxs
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
        Me.LBmain = New System.Windows.Forms.Label()
        Me.TabPage_year = New System.Windows.Forms.TabPage()
        Me.TabPage_Month = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabPage_day = New System.Windows.Forms.TabPage()
        Me.TabPage_hour = New System.Windows.Forms.TabPage()
        Me.TabPage_spxshz = New System.Windows.Forms.TabPage()
        Me.TabPage_spxsmx = New System.Windows.Forms.TabPage()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage_spfind = New System.Windows.Forms.TabPage()
        Me.TabPage_khfind = New System.Windows.Forms.TabPage()
        Me.TabPage_lsjr = New System.Windows.Forms.TabPage()
        Me.TabPage_pf = New System.Windows.Forms.TabPage()
        Me.TabPage_spxsph = New System.Windows.Forms.TabPage()
        Me.TabPage_spxsbj = New System.Windows.Forms.TabPage()
        Me.TabPage_thtj = New System.Windows.Forms.TabPage()
        Me.TabPage_storesptj = New System.Windows.Forms.TabPage()
        Me.TabPage_lshdtj = New System.Windows.Forms.TabPage()
        Me.TabPage_jybb = New System.Windows.Forms.TabPage()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(13, 12)
        Me.LBmain.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(116, 25)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "销售报表"
        '
        'TabPage_year
        '
        Me.TabPage_year.Location = New System.Drawing.Point(4, 42)
        Me.TabPage_year.Name = "TabPage_year"
        Me.TabPage_year.Size = New System.Drawing.Size(1049, 525)
        Me.TabPage_year.TabIndex = 3
        Me.TabPage_year.Text = "年报"
        Me.TabPage_year.UseVisualStyleBackColor = True
        '
        'TabPage_Month
        '
        Me.TabPage_Month.Location = New System.Drawing.Point(4, 42)
        Me.TabPage_Month.Name = "TabPage_Month"
        Me.TabPage_Month.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Month.Size = New System.Drawing.Size(1049, 525)
        Me.TabPage_Month.TabIndex = 0
        Me.TabPage_Month.Text = "月报"
        Me.TabPage_Month.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.LBmain)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1057, 50)
        Me.Panel1.TabIndex = 41
        '
        'TabPage_day
        '
        Me.TabPage_day.Location = New System.Drawing.Point(4, 42)
        Me.TabPage_day.Name = "TabPage_day"
        Me.TabPage_day.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_day.Size = New System.Drawing.Size(1049, 525)
        Me.TabPage_day.TabIndex = 1
        Me.TabPage_day.Text = "日报"
        Me.TabPage_day.UseVisualStyleBackColor = True
        '
        'TabPage_hour
        '
        Me.TabPage_hour.Location = New System.Drawing.Point(4, 42)
        Me.TabPage_hour.Name = "TabPage_hour"
        Me.TabPage_hour.Size = New System.Drawing.Size(1049, 525)
        Me.TabPage_hour.TabIndex = 2
        Me.TabPage_hour.Text = "分时段"
        Me.TabPage_hour.UseVisualStyleBackColor = True
        '
        'TabPage_spxshz
        '
        Me.TabPage_spxshz.Location = New System.Drawing.Point(4, 42)
        Me.TabPage_spxshz.Name = "TabPage_spxshz"
        Me.TabPage_spxshz.Size = New System.Drawing.Size(1049, 525)
        Me.TabPage_spxshz.TabIndex = 15
        Me.TabPage_spxshz.Text = "销售汇总"
        Me.TabPage_spxshz.UseVisualStyleBackColor = True
        '
        'TabPage_spxsmx
        '
        Me.TabPage_spxsmx.Location = New System.Drawing.Point(4, 42)
        Me.TabPage_spxsmx.Name = "TabPage_spxsmx"
        Me.TabPage_spxsmx.Size = New System.Drawing.Size(1049, 525)
        Me.TabPage_spxsmx.TabIndex = 4
        Me.TabPage_spxsmx.Text = "销售明细"
        Me.TabPage_spxsmx.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabPage_spfind)
        Me.TabControl1.Controls.Add(Me.TabPage_khfind)
        Me.TabControl1.Controls.Add(Me.TabPage_lsjr)
        Me.TabControl1.Controls.Add(Me.TabPage_pf)
        Me.TabControl1.Controls.Add(Me.TabPage_spxshz)
        Me.TabControl1.Controls.Add(Me.TabPage_spxsmx)
        Me.TabControl1.Controls.Add(Me.TabPage_year)
        Me.TabControl1.Controls.Add(Me.TabPage_Month)
        Me.TabControl1.Controls.Add(Me.TabPage_day)
        Me.TabControl1.Controls.Add(Me.TabPage_hour)
        Me.TabControl1.Controls.Add(Me.TabPage_spxsph)
        Me.TabControl1.Controls.Add(Me.TabPage_spxsbj)
        Me.TabControl1.Controls.Add(Me.TabPage_thtj)
        Me.TabControl1.Controls.Add(Me.TabPage_storesptj)
        Me.TabControl1.Controls.Add(Me.TabPage_lshdtj)
        Me.TabControl1.Controls.Add(Me.TabPage_jybb)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 50)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(10, 10)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1057, 571)
        Me.TabControl1.TabIndex = 40
        '
        'TabPage_spfind
        '
        Me.TabPage_spfind.Location = New System.Drawing.Point(4, 83)
        Me.TabPage_spfind.Name = "TabPage_spfind"
        Me.TabPage_spfind.Size = New System.Drawing.Size(1049, 484)
        Me.TabPage_spfind.TabIndex = 20
        Me.TabPage_spfind.Text = "商品查询"
        Me.TabPage_spfind.UseVisualStyleBackColor = True
        '
        'TabPage_khfind
        '
        Me.TabPage_khfind.Location = New System.Drawing.Point(4, 42)
        Me.TabPage_khfind.Name = "TabPage_khfind"
        Me.TabPage_khfind.Size = New System.Drawing.Size(1049, 525)
        Me.TabPage_khfind.TabIndex = 21
        Me.TabPage_khfind.Text = "客户查询"
        Me.TabPage_khfind.UseVisualStyleBackColor = True
        '
        'TabPage_lsjr
        '
        Me.TabPage_lsjr.Location = New System.Drawing.Point(4, 42)
        Me.TabPage_lsjr.Name = "TabPage_lsjr"
        Me.TabPage_lsjr.Size = New System.Drawing.Size(1049, 525)
        Me.TabPage_lsjr.TabIndex = 22
        Me.TabPage_lsjr.Text = "零售单"
        Me.TabPage_lsjr.UseVisualStyleBackColor = True
        '
        'TabPage_pf
        '
        Me.TabPage_pf.Location = New System.Drawing.Point(4, 42)
        Me.TabPage_pf.Name = "TabPage_pf"
        Me.TabPage_pf.Size = New System.Drawing.Size(1049, 525)
        Me.TabPage_pf.TabIndex = 23
        Me.TabPage_pf.Text = "批发单"
        Me.TabPage_pf.UseVisualStyleBackColor = True
        '
        'TabPage_spxsph
        '
        Me.TabPage_spxsph.Location = New System.Drawing.Point(4, 42)
        Me.TabPage_spxsph.Name = "TabPage_spxsph"
        Me.TabPage_spxsph.Size = New System.Drawing.Size(1049, 525)
        Me.TabPage_spxsph.TabIndex = 16
        Me.TabPage_spxsph.Text = "销售分类统计、排行"
        Me.TabPage_spxsph.UseVisualStyleBackColor = True
        '
        'TabPage_spxsbj
        '
        Me.TabPage_spxsbj.Location = New System.Drawing.Point(4, 83)
        Me.TabPage_spxsbj.Name = "TabPage_spxsbj"
        Me.TabPage_spxsbj.Size = New System.Drawing.Size(1049, 484)
        Me.TabPage_spxsbj.TabIndex = 5
        Me.TabPage_spxsbj.Text = "销售比较"
        Me.TabPage_spxsbj.UseVisualStyleBackColor = True
        '
        'TabPage_thtj
        '
        Me.TabPage_thtj.Location = New System.Drawing.Point(4, 83)
        Me.TabPage_thtj.Name = "TabPage_thtj"
        Me.TabPage_thtj.Size = New System.Drawing.Size(1049, 484)
        Me.TabPage_thtj.TabIndex = 17
        Me.TabPage_thtj.Text = "退货统计"
        Me.TabPage_thtj.UseVisualStyleBackColor = True
        '
        'TabPage_storesptj
        '
        Me.TabPage_storesptj.Location = New System.Drawing.Point(4, 83)
        Me.TabPage_storesptj.Name = "TabPage_storesptj"
        Me.TabPage_storesptj.Size = New System.Drawing.Size(1049, 484)
        Me.TabPage_storesptj.TabIndex = 19
        Me.TabPage_storesptj.Text = "按门店统计商品"
        Me.TabPage_storesptj.UseVisualStyleBackColor = True
        '
        'TabPage_lshdtj
        '
        Me.TabPage_lshdtj.Location = New System.Drawing.Point(4, 83)
        Me.TabPage_lshdtj.Name = "TabPage_lshdtj"
        Me.TabPage_lshdtj.Size = New System.Drawing.Size(1049, 484)
        Me.TabPage_lshdtj.TabIndex = 18
        Me.TabPage_lshdtj.Text = "零售活动统计"
        Me.TabPage_lshdtj.UseVisualStyleBackColor = True
        '
        'TabPage_jybb
        '
        Me.TabPage_jybb.Location = New System.Drawing.Point(4, 83)
        Me.TabPage_jybb.Name = "TabPage_jybb"
        Me.TabPage_jybb.Size = New System.Drawing.Size(1049, 484)
        Me.TabPage_jybb.TabIndex = 24
        Me.TabPage_jybb.Text = "经营报表"
        Me.TabPage_jybb.UseVisualStyleBackColor = True
        '
        'frmreport_zhxs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1057, 621)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmreport_zhxs"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "销售报表"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents TabPage_year As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_Month As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TabPage_day As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_hour As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_spxshz As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_spxsmx As System.Windows.Forms.TabPage
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_spxsph As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_spxsbj As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_thtj As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_lshdtj As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_storesptj As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_spfind As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_khfind As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_lsjr As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_pf As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_jybb As System.Windows.Forms.TabPage
End Class
