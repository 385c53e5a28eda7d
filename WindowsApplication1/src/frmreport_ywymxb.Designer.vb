<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmreport_ywymxb
    Inherits WindowsApplication1.frmreport_base

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbywy = New System.Windows.Forms.Label()
        Me.cmbywy = New System.Windows.Forms.ComboBox()
        Me.chkInFdlZero = New System.Windows.Forms.CheckBox()
        Me.UC_find_windows_sp1 = New WindowsApplication1.UC_find_windows_sp()
        Me.Pan_find.SuspendLayout()
        Me.SuspendLayout()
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
        'chkInFdlZero
        '
        Me.chkInFdlZero.Name = "chkInFdlZero"
        Me.chkInFdlZero.AutoSize = True
        Me.chkInFdlZero.Text = "包含返点率为0的商品"
        Me.chkInFdlZero.Checked = True
        Me.chkInFdlZero.UseVisualStyleBackColor = True
        '
        'UC_find_windows_sp1
        '
        Me.UC_find_windows_sp1.Name = "UC_find_windows_sp1"
        Me.UC_find_windows_sp1.Visible = False
        Me.Pan_find.Controls.Add(Me.lbywy)
        Me.Pan_find.Controls.Add(Me.cmbywy)
        Me.Pan_find.Controls.Add(Me.chkInFdlZero)
        Me.Pan_find.Controls.Add(Me.UC_find_windows_sp1)
        '
        'frmreport_ywymxb
        '
        Me.Name = "frmreport_ywymxb"
        Me.Pan_find.ResumeLayout(False)
        Me.Pan_find.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbywy As System.Windows.Forms.Label
    Friend WithEvents cmbywy As System.Windows.Forms.ComboBox
    Friend WithEvents chkInFdlZero As System.Windows.Forms.CheckBox
    Friend WithEvents UC_find_windows_sp1 As WindowsApplication1.UC_find_windows_sp
End Class
