<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmpf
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

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dtpskqx As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panmain As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents lbfkrq As System.Windows.Forms.Label
    Friend WithEvents cmbjsfs As System.Windows.Forms.ComboBox
    Friend WithEvents BtnHelp As System.Windows.Forms.Button
    Friend WithEvents BtnDgvSet As System.Windows.Forms.Button
    Friend WithEvents BtnPrn As System.Windows.Forms.Button
    Friend WithEvents BtnLook As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents pan_maininfo As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txthjje As System.Windows.Forms.TextBox
    Friend WithEvents txthjsl As System.Windows.Forms.TextBox
    Friend WithEvents txtdrlsh As System.Windows.Forms.TextBox
    Friend WithEvents Txtkhlsh As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtyszk As System.Windows.Forms.TextBox
    Friend WithEvents txtqlje As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtysje As System.Windows.Forms.TextBox
    Friend WithEvents lbysje As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents txtgh As System.Windows.Forms.TextBox
    Friend WithEvents txtStoreName As System.Windows.Forms.TextBox
    Friend WithEvents Txtdjbh As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbyszk As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents DTPrq As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cmbck As System.Windows.Forms.ComboBox
    Friend WithEvents Lbck As System.Windows.Forms.Label
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Pan_btn As System.Windows.Forms.Panel
    Friend WithEvents cmbywy As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnTool As System.Windows.Forms.Button
    Friend WithEvents Btndelrow As System.Windows.Forms.Button
    Friend WithEvents Btncls As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip_tool As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 调整折扣ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 相同商品进行合并ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbdjbz As System.Windows.Forms.ComboBox
    Friend WithEvents ContextMenuStrip_Look As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 查看本单的操作记录ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbkh_qkxx As System.Windows.Forms.Label
    Friend WithEvents cmbJgType As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtjqbh As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents 查看单据利润ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuStrip_sp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 查看商品ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制商品编号ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制条形码ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制商品名称ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents dgvxsjr As System.Windows.Forms.DataGridView
    Friend WithEvents chkdisp_xsjr As System.Windows.Forms.CheckBox
    Friend WithEvents ContextMenuStrip_xsjr As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 查看客户ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 查看本单的结算记录ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 调整数量ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnFind_dj As System.Windows.Forms.Button
    Friend WithEvents Uc_kh1 As WindowsApplication1.Uc_kh
    Friend WithEvents btnnextdj As System.Windows.Forms.Button
    Friend WithEvents btnupdj As System.Windows.Forms.Button
    Friend WithEvents PanInput_sp As System.Windows.Forms.Panel
    Friend WithEvents TxtSpbh As System.Windows.Forms.TextBox
    Friend WithEvents BtnSelect_spbh As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbcjtzd As System.Windows.Forms.Label
    Friend WithEvents lblock_readme As System.Windows.Forms.Label

End Class
