<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmreport_spxsmxb
    Inherits WindowsApplication1.frmreport_base

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkyw_ls = New System.Windows.Forms.CheckBox()
        Me.chkyw_pf = New System.Windows.Forms.CheckBox()
        Me.lbgh = New System.Windows.Forms.Label()
        Me.cmbgh = New System.Windows.Forms.ComboBox()
        Me.lbywy = New System.Windows.Forms.Label()
        Me.cmbywy = New System.Windows.Forms.ComboBox()
        Me.Uc_kh1 = New WindowsApplication1.Uc_kh()
        Me.Uc_Gys1 = New WindowsApplication1.Uc_Gys()
        Me.UC_find_windows_sp1 = New WindowsApplication1.UC_find_windows_sp()
        Me.Pan_find.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkyw_ls
        '
        Me.chkyw_ls.Name = "chkyw_ls"
        Me.chkyw_ls.AutoSize = True
        Me.chkyw_ls.Text = "零售"
        Me.chkyw_ls.Checked = True
        Me.chkyw_ls.UseVisualStyleBackColor = True
        '
        'chkyw_pf
        '
        Me.chkyw_pf.Name = "chkyw_pf"
        Me.chkyw_pf.AutoSize = True
        Me.chkyw_pf.Text = "批发"
        Me.chkyw_pf.Checked = True
        Me.chkyw_pf.UseVisualStyleBackColor = True
        '
        'lbgh
        '
        Me.lbgh.Name = "lbgh"
        Me.lbgh.AutoSize = True
        Me.lbgh.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbgh.Text = "工号:"
        '
        'cmbgh
        '
        Me.cmbgh.Name = "cmbgh"
        Me.cmbgh.FormattingEnabled = True
        Me.cmbgh.Size = New System.Drawing.Size(100, 20)
        '
        'lbywy
        '
        Me.lbywy.Name = "lbywy"
        Me.lbywy.AutoSize = True
        Me.lbywy.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbywy.Text = "业务员:"
        '
        'cmbywy
        '
        Me.cmbywy.Name = "cmbywy"
        Me.cmbywy.FormattingEnabled = True
        Me.cmbywy.Size = New System.Drawing.Size(100, 20)
        '
        'Uc_kh1
        '
        Me.Uc_kh1.Name = "Uc_kh1"
        Me.Uc_kh1.Size = New System.Drawing.Size(260, 24)
        '
        'Uc_Gys1
        '
        Me.Uc_Gys1.Name = "Uc_Gys1"
        Me.Uc_Gys1.Size = New System.Drawing.Size(260, 24)
        '
        'UC_find_windows_sp1
        '
        Me.UC_find_windows_sp1.Name = "UC_find_windows_sp1"
        Me.UC_find_windows_sp1.Visible = False
        Me.Pan_find.Controls.Add(Me.chkyw_ls)
        Me.Pan_find.Controls.Add(Me.chkyw_pf)
        Me.Pan_find.Controls.Add(Me.lbgh)
        Me.Pan_find.Controls.Add(Me.cmbgh)
        Me.Pan_find.Controls.Add(Me.lbywy)
        Me.Pan_find.Controls.Add(Me.cmbywy)
        Me.Pan_find.Controls.Add(Me.Uc_kh1)
        Me.Pan_find.Controls.Add(Me.Uc_Gys1)
        Me.Pan_find.Controls.Add(Me.UC_find_windows_sp1)
        '
        'frmreport_spxsmxb
        '
        Me.Name = "frmreport_spxsmxb"
        Me.Pan_find.ResumeLayout(False)
        Me.Pan_find.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkyw_ls As System.Windows.Forms.CheckBox
    Friend WithEvents chkyw_pf As System.Windows.Forms.CheckBox
    Friend WithEvents lbgh As System.Windows.Forms.Label
    Friend WithEvents cmbgh As System.Windows.Forms.ComboBox
    Friend WithEvents lbywy As System.Windows.Forms.Label
    Friend WithEvents cmbywy As System.Windows.Forms.ComboBox
    Friend WithEvents Uc_kh1 As WindowsApplication1.Uc_kh
    Friend WithEvents Uc_Gys1 As WindowsApplication1.Uc_Gys
    Friend WithEvents UC_find_windows_sp1 As WindowsApplication1.UC_find_windows_sp
End Class
