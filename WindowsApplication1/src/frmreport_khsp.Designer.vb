<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmreport_khsp
    Inherits WindowsApplication1.frmreport_base

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Uc_kh1 = New WindowsApplication1.Uc_kh()
        Me.Pan_find.SuspendLayout()
        Me.SuspendLayout()
        '
        'Uc_kh1
        '
        Me.Uc_kh1.Name = "Uc_kh1"
        Me.Uc_kh1.Size = New System.Drawing.Size(260, 24)
        Me.Pan_find.Controls.Add(Me.Uc_kh1)
        '
        'frmreport_khsp
        '
        Me.Name = "frmreport_khsp"
        Me.Pan_find.ResumeLayout(False)
        Me.Pan_find.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Uc_kh1 As WindowsApplication1.Uc_kh
End Class
