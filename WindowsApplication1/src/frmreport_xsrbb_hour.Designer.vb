<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmreport_xsrbb_hour
    Inherits WindowsApplication1.frmreport_base

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Me.Pan_find.SuspendLayout()
        Me.SuspendLayout()


        '
        'frmreport_xsrbb_hour
        '
        Me.Name = "frmreport_xsrbb_hour"
        Me.Pan_find.ResumeLayout(False)
        Me.Pan_find.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
