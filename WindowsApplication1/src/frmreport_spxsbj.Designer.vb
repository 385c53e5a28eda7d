<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmreport_spxsbj
    Inherits WindowsApplication1.frmreport_base

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkyw_ls = New System.Windows.Forms.CheckBox()
        Me.chkyw_pf = New System.Windows.Forms.CheckBox()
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
        Me.Pan_find.Controls.Add(Me.chkyw_ls)
        Me.Pan_find.Controls.Add(Me.chkyw_pf)
        '
        'frmreport_spxsbj
        '
        Me.Name = "frmreport_spxsbj"
        Me.Pan_find.ResumeLayout(False)
        Me.Pan_find.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkyw_ls As System.Windows.Forms.CheckBox
    Friend WithEvents chkyw_pf As System.Windows.Forms.CheckBox
End Class
