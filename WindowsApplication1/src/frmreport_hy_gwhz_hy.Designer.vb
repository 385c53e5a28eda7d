<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmreport_hy_gwhz_hy
    Inherits WindowsApplication1.frmreport_base

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.UC_find_windows_hy1 = New WindowsApplication1.UC_find_windows_hy()
        Me.Pan_find.SuspendLayout()
        Me.SuspendLayout()
        '
        'UC_find_windows_hy1
        '
        Me.UC_find_windows_hy1.Name = "UC_find_windows_hy1"
        Me.Pan_find.Controls.Add(Me.UC_find_windows_hy1)
        '
        'frmreport_hy_gwhz_hy
        '
        Me.Name = "frmreport_hy_gwhz_hy"
        Me.Pan_find.ResumeLayout(False)
        Me.Pan_find.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UC_find_windows_hy1 As WindowsApplication1.UC_find_windows_hy
End Class
