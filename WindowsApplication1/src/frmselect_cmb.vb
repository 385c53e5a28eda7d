Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>
''' 从下拉框中选择一项(调用者先填充 cmbmc，确定后读取 cmbmc.Text)
''' </summary>
Public Class frmselect_cmb

    Public Sub New()
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Call MyProg.Mdl_公共子程序.SetIcon(Me)
    End Sub

    ''' <summary>
    ''' The form checks nothing itself. The caller reads cmbmc.Text after OK and must handle an
    ''' empty selection.
    ''' </summary>
    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        ' Cancel tells the caller to ignore whatever cmbmc.Text holds.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
