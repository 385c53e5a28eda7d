<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmreport_zhgys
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
        Me.TabPage_gys = New System.Windows.Forms.TabPage()
        Me.TabPage_gysyfzb = New System.Windows.Forms.TabPage()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage_gyswlmx = New System.Windows.Forms.TabPage()
        Me.TabPage_gyscghz = New System.Windows.Forms.TabPage()
        Me.TabPage_gyscgmx = New System.Windows.Forms.TabPage()
        Me.TabPage_gyscgsp = New System.Windows.Forms.TabPage()
        Me.TabPage_spcgjcy = New System.Windows.Forms.TabPage()
        Me.TabPage_gysspdtb = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabPage_gys
        '
        Me.TabPage_gys.Location = New System.Drawing.Point(4, 42)
        Me.TabPage_gys.Name = "TabPage_gys"
        Me.TabPage_gys.Size = New System.Drawing.Size(1023, 506)
        Me.TabPage_gys.TabIndex = 17
        Me.TabPage_gys.Text = "供应商查询"
        Me.TabPage_gys.UseVisualStyleBackColor = True
        '
        'TabPage_gysyfzb
        '
        Me.TabPage_gysyfzb.Location = New System.Drawing.Point(4, 42)
        Me.TabPage_gysyfzb.Name = "TabPage_gysyfzb"
        Me.TabPage_gysyfzb.Size = New System.Drawing.Size(1023, 506)
        Me.TabPage_gysyfzb.TabIndex = 3
        Me.TabPage_gysyfzb.Text = "供应商应付帐簿"
        Me.TabPage_gysyfzb.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabPage_gys)
        Me.TabControl1.Controls.Add(Me.TabPage_gysyfzb)
        Me.TabControl1.Controls.Add(Me.TabPage_gyswlmx)
        Me.TabControl1.Controls.Add(Me.TabPage_gyscghz)
        Me.TabControl1.Controls.Add(Me.TabPage_gyscgmx)
        Me.TabControl1.Controls.Add(Me.TabPage_gyscgsp)
        Me.TabControl1.Controls.Add(Me.TabPage_spcgjcy)
        Me.TabControl1.Controls.Add(Me.TabPage_gysspdtb)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 50)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(10, 10)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1031, 552)
        Me.TabControl1.TabIndex = 42
        '
        'TabPage_gyswlmx
        '
        Me.TabPage_gyswlmx.Location = New System.Drawing.Point(4, 42)
        Me.TabPage_gyswlmx.Name = "TabPage_gyswlmx"
        Me.TabPage_gyswlmx.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_gyswlmx.Size = New System.Drawing.Size(1023, 506)
        Me.TabPage_gyswlmx.TabIndex = 0
        Me.TabPage_gyswlmx.Text = "往来明细帐"
        Me.TabPage_gyswlmx.UseVisualStyleBackColor = True
        '
        'TabPage_gyscghz
        '
        Me.TabPage_gyscghz.Location = New System.Drawing.Point(4, 42)
        Me.TabPage_gyscghz.Name = "TabPage_gyscghz"
        Me.TabPage_gyscghz.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_gyscghz.Size = New System.Drawing.Size(1023, 506)
        Me.TabPage_gyscghz.TabIndex = 1
        Me.TabPage_gyscghz.Text = "采购汇总"
        Me.TabPage_gyscghz.UseVisualStyleBackColor = True
        '
        'TabPage_gyscgmx
        '
        Me.TabPage_gyscgmx.Location = New System.Drawing.Point(4, 42)
        Me.TabPage_gyscgmx.Name = "TabPage_gyscgmx"
        Me.TabPage_gyscgmx.Size = New System.Drawing.Size(1023, 506)
        Me.TabPage_gyscgmx.TabIndex = 2
        Me.TabPage_gyscgmx.Text = "采购明细"
        Me.TabPage_gyscgmx.UseVisualStyleBackColor = True
        '
        'TabPage_gyscgsp
        '
        Me.TabPage_gyscgsp.Location = New System.Drawing.Point(4, 42)
        Me.TabPage_gyscgsp.Name = "TabPage_gyscgsp"
        Me.TabPage_gyscgsp.Size = New System.Drawing.Size(1023, 506)
        Me.TabPage_gyscgsp.TabIndex = 15
        Me.TabPage_gyscgsp.Text = "供应商采购商品查询"
        Me.TabPage_gyscgsp.UseVisualStyleBackColor = True
        '
        'TabPage_spcgjcy
        '
        Me.TabPage_spcgjcy.Location = New System.Drawing.Point(4, 42)
        Me.TabPage_spcgjcy.Name = "TabPage_spcgjcy"
        Me.TabPage_spcgjcy.Size = New System.Drawing.Size(1023, 506)
        Me.TabPage_spcgjcy.TabIndex = 4
        Me.TabPage_spcgjcy.Text = "商品采购价差异"
        Me.TabPage_spcgjcy.UseVisualStyleBackColor = True
        '
        'TabPage_gysspdtb
        '
        Me.TabPage_gysspdtb.Location = New System.Drawing.Point(4, 42)
        Me.TabPage_gysspdtb.Name = "TabPage_gysspdtb"
        Me.TabPage_gysspdtb.Size = New System.Drawing.Size(1023, 506)
        Me.TabPage_gysspdtb.TabIndex = 18
        Me.TabPage_gysspdtb.Text = "供应商商品动态"
        Me.TabPage_gysspdtb.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.LBmain)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1031, 50)
        Me.Panel1.TabIndex = 43
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(13, 12)
        Me.LBmain.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(142, 25)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "供应商报表"
        '
        'frmreport_zhgys
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1031, 602)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmreport_zhgys"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "供应商报表"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TabControl1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabPage_gys As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_gysyfzb As System.Windows.Forms.TabPage
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_gyswlmx As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_gyscghz As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_gyscgmx As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_gyscgsp As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_spcgjcy As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents TabPage_gysspdtb As System.Windows.Forms.TabPage
End Class
