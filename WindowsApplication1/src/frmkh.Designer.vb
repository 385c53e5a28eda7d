<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmkh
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

    Friend WithEvents BtnLb_GEt As System.Windows.Forms.Button
    Friend WithEvents TxtDh As System.Windows.Forms.TextBox
    Friend WithEvents BtnSelect_bh As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txtbh As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtMc As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents LbSou_bh As System.Windows.Forms.Label
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents Txtemail As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtSj As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtDz As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Txthttp As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtsh As System.Windows.Forms.TextBox
    Friend WithEvents CmbKhh1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Txtzh1 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmbkhh2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtzh2 As System.Windows.Forms.TextBox
    Friend WithEvents cmbkhh4 As System.Windows.Forms.ComboBox
    Friend WithEvents txtzh4 As System.Windows.Forms.TextBox
    Friend WithEvents cmbkhh3 As System.Windows.Forms.ComboBox
    Friend WithEvents txtzh3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtLxr1 As System.Windows.Forms.TextBox
    Friend WithEvents Txtcz As System.Windows.Forms.TextBox
    Friend WithEvents Txtyb As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chkdj_val_yxjy As System.Windows.Forms.CheckBox
    Friend WithEvents txtqksx As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtzje As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtzsk As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtzyis As System.Windows.Forms.TextBox
    Friend WithEvents txtzql As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cmbdj_val_type As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtqkqx As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Chkbh_Add_1 As System.Windows.Forms.CheckBox
    Friend WithEvents PanBtn As System.Windows.Forms.Panel
    Friend WithEvents BtnChg As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents ChkSave_xx As System.Windows.Forms.CheckBox
    Friend WithEvents txtzyus As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cmbxydj As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cmbjyfw As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cmbfhfs As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cmbjsfs As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents CmbLb As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LbSou_mc As System.Windows.Forms.Label
    Friend WithEvents BtnCls As System.Windows.Forms.Button
    Friend WithEvents chkstop As System.Windows.Forms.CheckBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtqq As System.Windows.Forms.TextBox
    Friend WithEvents txtbz As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lbqczt As System.Windows.Forms.Label
    Friend WithEvents btnGet_spbh As System.Windows.Forms.Button
    Friend WithEvents paninfo As System.Windows.Forms.Panel
    Friend WithEvents BtnHelp As System.Windows.Forms.Button
    Friend WithEvents MnuReport As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnuReport_khyszb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReport_Skd_Find As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuReport_SaleSpQd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReport_SpSaleHz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReport_Khjehz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtqq3 As System.Windows.Forms.TextBox
    Friend WithEvents txtemail3 As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtsj3 As System.Windows.Forms.TextBox
    Friend WithEvents txtdh3 As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents TxtLxr3 As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtqq2 As System.Windows.Forms.TextBox
    Friend WithEvents txtemail2 As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtsj2 As System.Windows.Forms.TextBox
    Friend WithEvents txtdh2 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents TxtLxr2 As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtqq1 As System.Windows.Forms.TextBox
    Friend WithEvents txtemail1 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtsj1 As System.Windows.Forms.TextBox
    Friend WithEvents txtdh1 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents DTPrq2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTPrq1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents BtnFind As System.Windows.Forms.Button
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents BtnReport As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtzw1 As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtzw2 As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txtzw3 As System.Windows.Forms.TextBox
    Friend WithEvents BtnSale_Js As System.Windows.Forms.Button
    Friend WithEvents MnuSale As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 批发销售ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 退货ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 差价调整ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 预收ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 收款ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnPrn As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 表格设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents cmbstorename As System.Windows.Forms.ComboBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents btnselecthkjsfs As System.Windows.Forms.Button
    Friend WithEvents btnselectxydj As System.Windows.Forms.Button
    Friend WithEvents btnselectjyfw As System.Windows.Forms.Button
    Friend WithEvents btnselectfhfs As System.Windows.Forms.Button

    Private Item_Type As String

    Private Work_State_str As String

    Private Disa_Focus_Flag As Boolean

End Class
