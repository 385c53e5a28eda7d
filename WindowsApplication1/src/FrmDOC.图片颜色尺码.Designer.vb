Partial Class FrmDOC
    Inherits System.Windows.Forms.Form

    Friend WithEvents BtnDgvSet As System.Windows.Forms.Button
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents 光标模式更改零售价方式ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnpic_allscreen As System.Windows.Forms.Button
    Friend WithEvents picsp As System.Windows.Forms.PictureBox
    Friend WithEvents btnpic_select As System.Windows.Forms.Button
    Friend WithEvents txtpic_filename As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnpic_cls As System.Windows.Forms.Button
    Friend WithEvents cmbjj As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnlook_pf_history As System.Windows.Forms.Button
    Friend WithEvents btnlook_jh_history As System.Windows.Forms.Button
    Friend WithEvents TabPage_pic As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents optdisp_row As System.Windows.Forms.RadioButton
    Friend WithEvents optdisp_table As System.Windows.Forms.RadioButton
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents BtnPrnyscm As System.Windows.Forms.Button
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents cmbck As System.Windows.Forms.ComboBox
    Friend WithEvents DgvYsCm As ClassmeYsCm
    Friend WithEvents btnlook_all As System.Windows.Forms.Button
    Friend WithEvents TabPage_yscm_zjm As System.Windows.Forms.TabPage
    Friend WithEvents DGVyscmzjm As System.Windows.Forms.DataGridView
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents TabPage_kc As System.Windows.Forms.TabPage
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents btnTableSet_zjm As System.Windows.Forms.Button
    Friend WithEvents btnTableSet_kc As System.Windows.Forms.Button
    Friend WithEvents btnselectpp As System.Windows.Forms.Button
    Friend WithEvents btnselectcd As System.Windows.Forms.Button
    Friend WithEvents btnselectjj As System.Windows.Forms.Button
    Friend WithEvents btnselectdw As System.Windows.Forms.Button
    Friend WithEvents btnselectqtsx As System.Windows.Forms.Button
    Friend WithEvents btnselecthjh As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnsetcmz As System.Windows.Forms.Button
    Friend WithEvents btnsetysz As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 点击获取商品新的编号ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 当商品名称为空时选择类别自动生成新的商品编号ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bh_Add_1_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btncreat_yscm_txm As System.Windows.Forms.Button
    Friend WithEvents btnprn_bjq As System.Windows.Forms.Button
    Friend WithEvents btneditspys As System.Windows.Forms.Button
    Friend WithEvents btneditspcm As System.Windows.Forms.Button
    Private WithEvents cmbStoreName_hjh As New System.Windows.Forms.ComboBox
End Class
