<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmreport_spcgmxb
    Inherits WindowsApplication1.frmreport_base

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Uc_Gys1 = New WindowsApplication1.Uc_Gys()
        Me.UC_find_windows_sp1 = New WindowsApplication1.UC_find_windows_sp()
        Me.Pan_find.SuspendLayout()
        Me.SuspendLayout()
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
        Me.Pan_find.Controls.Add(Me.Uc_Gys1)
        Me.Pan_find.Controls.Add(Me.UC_find_windows_sp1)
        '
        'frmreport_spcgmxb
        '
        Me.Name = "frmreport_spcgmxb"
        Me.Pan_find.ResumeLayout(False)
        Me.Pan_find.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Uc_Gys1 As WindowsApplication1.Uc_Gys
    Friend WithEvents UC_find_windows_sp1 As WindowsApplication1.UC_find_windows_sp
End Class
