' Dialog with a numeric text box and a remark combo box filled by Fill_Ywdjbz. OK checks the
' number only while panel panjf is visible.
Imports System.Drawing
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyVal.Mdl_全局常量
Imports System.Windows.Forms
Public Class frmSelect_hyjf

#Region " 窗体事件 "
    Public Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        Mdl_填充.Fill_Ywdjbz(cmbdjbz)
    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click

        ' With the panel hidden, no check runs and OK always closes the dialog.
        If panjf.Visible = True Then
            ' This check stops input like "abc" or empty text before CDec, which would throw on
            ' it. Exit Sub leaves DialogResult unset, so the dialog stays open.
            If Not IsNumeric(txtjfds.Text) Then
                MessageBox.Show("积分录入有误！")
                Exit Sub
            End If
            ' Only an upper limit applies, so negative values pass.
            If CDec(txtjfds.Text) > MyVal.Mdl_全局常量.OC_Max_Val Then
                MessageBox.Show("录入的数值过大！")
                Exit Sub
            End If
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK


    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
#End Region
    Private Sub txtjfds_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtjfds.KeyDown, cmbdjbz.KeyDown
        ' Enter moves focus to the next tab-stop control, wrapping to the first after the last.
        If e.KeyCode = Keys.Enter Then Me.SelectNextControl(CType(sender, Control), True, True, True, True)

    End Sub
End Class
