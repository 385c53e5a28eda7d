<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmreport_gysghmxb
    Inherits WindowsApplication1.frmreport_base

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Uc_Gys1 = New WindowsApplication1.Uc_Gys()
        Me.Pan_find.SuspendLayout()
        Me.SuspendLayout()
        '
        'Uc_Gys1
        '
        Me.Uc_Gys1.Name = "Uc_Gys1"
        Me.Uc_Gys1.Size = New System.Drawing.Size(260, 24)
        Me.Pan_find.Controls.Add(Me.Uc_Gys1)
        '
        'frmreport_gysghmxb
        '
        Me.Name = "frmreport_gysghmxb"
        Me.Pan_find.ResumeLayout(False)
        Me.Pan_find.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Uc_Gys1 As WindowsApplication1.Uc_Gys
End Class
