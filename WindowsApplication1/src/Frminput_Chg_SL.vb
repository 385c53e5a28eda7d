Option Compare Text
Imports WindowsApplication1.MyProg
''' <summary>
''' 表格中批量调整数量：范围（选中的行/所有的行），方式（改为/加上/乘以），数值
''' </summary>
Public Class Frminput_Chg_SL
    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        ' Starts at 1 and is fully selected when the form is shown, so typing replaces it.
        TxtSL.Text = "1"
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        If Not IsNumeric(TxtSL.Text.Trim) Then
            MessageBox.Show("请输入正确的数量！", "提示")
            TxtSL.Focus() : TxtSL.SelectAll()
            Exit Sub
        End If
        ' The absolute value must stay below OC_Max_Val, so large negative entries are refused
        ' too.
        If Math.Abs(CDec(TxtSL.Text.Trim)) >= OC_Max_Val Then
            MessageBox.Show("输入的数量过大！", "提示")
            TxtSL.Focus() : TxtSL.SelectAll()
            Exit Sub
        End If
        ' Normalises the text through Decimal before closing with OK, so TxtSL.Text holds a plain
        ' decimal string. For example, " +3 " becomes "3".
        TxtSL.Text = CDec(TxtSL.Text.Trim).ToString
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Frminput_Chg_SL_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        TxtSL.Focus() : TxtSL.SelectAll()
    End Sub
End Class
