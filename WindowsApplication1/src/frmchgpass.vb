Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工

''' <summary>
''' 员工修改自己的密码：先验证原密码，新密码输入两次
''' </summary>
Public Class frmchgpass

    Public Sub New()
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Call MyProg.Mdl_公共子程序.SetIcon(Me)
    End Sub

    Private Sub frmchgpass_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            '与登录窗口显示相同的工号
            If LOA_Int_Yg_OnlyDisp_MyStoreName = 1 Then
                ' Lists the same staff codes as the login window: only the current store's codes
                ' when LOA_Int_Yg_OnlyDisp_MyStoreName is 1.
                Call Mdl_填充.Fill_Yggh_Only_StoreName(Me.cmbgh, OC_Curr_StoreName)
            Else
                Call Mdl_填充.Fill_Yggh(Me.cmbgh)
            End If
            ' The loop runs backward, so RemoveAt does not shift the items still to be checked.
            ' Codes that have the 登录时隐藏此工号 right are dropped.
            For i As Integer = Me.cmbgh.Items.Count - 1 To 0 Step -1
                If OC_Check_Ygqx("登录时隐藏此工号", False, CStr(Me.cmbgh.Items(i))) = True Then Me.cmbgh.Items.RemoveAt(i)
            Next
            ' Preselects the code of the staff member who is logged in.
            If OC_Curr_Gh <> "" Then Me.cmbgh.Text = OC_Curr_Gh
        Catch ex As Exception
            MsgBox("显示工号信息失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        If Me.cmbgh.Text = "" Then
            MessageBox.Show("请先选择工号！")
            Me.cmbgh.Focus()
            Exit Sub
        ElseIf OC_Get_Ygname_From_Gh(Me.cmbgh.Text) = "" Then
            MessageBox.Show("工号不存在，请重新选择！")
            Me.cmbgh.Focus()
            Exit Sub
        ElseIf Not OC_Check_Ygpass(Me.txtoldpass.Text, Me.cmbgh.Text) Then
            Me.txtoldpass.Focus()
            Me.txtoldpass.SelectAll()
            Exit Sub
        ElseIf Me.txtnewpass.Text <> Me.txtnewpass2.Text Or String.CompareOrdinal(Me.txtnewpass.Text, Me.txtnewpass2.Text) <> 0 Then
            MessageBox.Show("两次输入的新密码不一致，请重新输入！")
            Me.txtnewpass2.Focus()
            Me.txtnewpass2.SelectAll()
            Exit Sub
        End If

        ' The change is logged and OK is returned only after OC_Chg_Ygpass succeeds. Otherwise the
        ' dialog stays open.
        If OC_Chg_Ygpass(Me.cmbgh.Text, Me.txtnewpass.Text) = False Then Exit Sub
        Call Sysrec_Add(Now, Me.cmbgh.Text, "修改密码")
        MessageBox.Show("密码修改成功！", "提示")
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbgh.KeyDown, txtoldpass.KeyDown, txtnewpass.KeyDown
        Call Proc_Cmb_Key(Me, sender, e)
    End Sub
End Class
