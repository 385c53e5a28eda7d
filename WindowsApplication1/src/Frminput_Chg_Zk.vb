Option Compare Text
Imports WindowsApplication1.MyProg
''' <summary>
''' 表格中批量调整折扣：范围（选中的行/所有的行），方式（改为/加上/乘以），折扣值（如 0.8 为八折）
''' </summary>
Public Class Frminput_Chg_Zk
    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        ' Starts at 1, meaning no discount (0.8 means 80%).
        Txtzk.Text = "1"
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        If Not IsNumeric(Txtzk.Text.Trim) Then
            MessageBox.Show("请输入正确的折扣（如八折输入0.8）！", "提示")
            Txtzk.Focus() : Txtzk.SelectAll()
            Exit Sub
        End If
        Dim zk As Decimal = CDec(Txtzk.Text.Trim)
        ' Negative values are refused only when OptZk_New or OptZk_x is checked; with the
        ' remaining option a value such as -0.1 passes.
        If OptZk_New.Checked Or OptZk_x.Checked Then
            If zk < 0 Then
                MessageBox.Show("折扣不能小于0！", "提示")
                Txtzk.Focus() : Txtzk.SelectAll()
                Exit Sub
            End If
        End If
        ' The cap applies only with OptZk_New and only when LOA_Sng_Zk_Max_Val is positive; a
        ' value of 0 or less disables it. For example, with a cap of 1, an entry of 1.2 is
        ' refused.
        If OptZk_New.Checked And LOA_Sng_Zk_Max_Val > 0 And zk > LOA_Sng_Zk_Max_Val Then
            MessageBox.Show("折扣最大值不能超过:" & LOA_Sng_Zk_Max_Val.ToString(OC_format_ZK_Xsd), "提示")
            Txtzk.Focus() : Txtzk.SelectAll()
            Exit Sub
        End If
        ' Writes the parsed Decimal back, so the text the form closes with is always a valid
        ' number.
        Txtzk.Text = zk.ToString
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Frminput_Chg_Zk_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Txtzk.Focus() : Txtzk.SelectAll()
    End Sub
End Class
