' A permission-check dialog that both logs operators in and authorizes single actions. The
' constructor takes a "|"-separated list of permission tags. Load fills the employee-number combo
' and drops numbers marked hidden at login. The enter button checks number, password and tags in
' that order. For the "进入系统" tag it also switches the current operator and writes log records.
' Setting DialogResult ends the modal dialog.
Option Compare Text
Imports WindowsApplication1.MyVal.Mdl_全局常量
Imports WindowsApplication1.OffLineSale.Mdl_断网销售
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyRunTimes.Mdl_加密
Imports WindowsApplication1.MyProg.Mdl_Dgv_EXT
Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工

Public Class frmenter

    Private CLass_Dgv As New Class_SQLRD_DT_DGV
    Private SqlStr As New Text.StringBuilder
    Private Dt As New DataTable
    ''' <summary>
    ''' Tags needed for this check; holding any one of them is enough.
    ''' </summary>
    Private CheckQx As String
    Sub New(ByVal _Qx As String)
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Call MyProg.Mdl_公共子程序.SetIcon(Me)
        CheckQx = _Qx
        Me.Text = "大洋服装鞋帽销售系统 - 权限验证      Ver:" & MyRunTimes.Mdl_加密.Get_CurSoft_Ver_Text()
    End Sub
    Private Sub frmenter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            lbwwwtel.Text = "网址:" & OCEAN_http_url & "      电话:0000-00000000"
            If LOA_Int_Yg_OnlyDisp_MyStoreName = 1 Then
                Call Mdl_填充.Fill_Yggh_Only_StoreName(Me.Cmbgh, OC_Curr_StoreName)
            Else
                Call Mdl_填充.Fill_Yggh(Me.Cmbgh)
            End If
            ' The upper bound is fixed when the loop starts, so after removals i can pass the end;
            ' the next line's guard exits then. Stepping i back re-tests the index that now holds
            ' the following item. Example: with A,B,C where B is hidden, i=1 removes B, i drops to
            ' 0, then 1 tests C; at i=2 the count is 2, so the loop exits.
            For i As Integer = 0 To Me.Cmbgh.Items.Count - 1
                If (Me.Cmbgh.Items.Count = 0) Or i > Me.Cmbgh.Items.Count - 1 Then Exit For ' 判断是横清空，导致不存在
                If OC_Check_Ygqx("登录时隐藏此工号", False, CStr(Me.Cmbgh.Items(i))) = True Then
                    Me.Cmbgh.Items.RemoveAt(i)
                    i -= 1
                End If
            Next
            If Soft_Reg_Text = "未注册" Then
                Me.lbpass_readme.Left = TxtPass.Left
                ' Puts the hint 5 pixels below the password box.
                Me.lbpass_readme.Top = TxtPass.Top + TxtPass.Height + 5
                Me.lbpass_readme.Visible = True
            Else
                Me.lbpass_readme.Visible = False
            End If
            Me.lbOfflineSale.Visible = Cur_OffLine_State_Flag
        Catch ex As Exception
            MsgBox("显示工号信息失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    Private Sub Btnenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnenter.Click
        ' Checks run in order: empty text, a number with no employee name, then the password; each
        ' failure refocuses and leaves the dialog open.
        If Me.Cmbgh.Text = "" Then
            MessageBox.Show("请先选择工号！")
            Me.Cmbgh.Focus()
            Exit Sub
        ElseIf OC_Get_Ygname_From_Gh(Me.Cmbgh.Text) = "" Then
            MessageBox.Show("工号不存在，请重新选择！")
            Me.Cmbgh.Focus()
            Exit Sub
        ElseIf Not OC_Check_Ygpass(Me.TxtPass.Text, Me.Cmbgh.Text) Then
            Me.TxtPass.Focus()
            Exit Sub
        End If
        Dim XZ As Boolean = False
        ' The loop does not stop at the first granted tag, and an empty tag list still yields one
        ' empty tag to test.
        For Each Tag As String In CheckQx.Split("|"c)
            If OC_Check_Ygqx(Tag, False, Cmbgh.Text) = True Then
                XZ = True
            End If
        Next
        ' Without a granted tag, DialogResult is not set, so the dialog stays open.
        If XZ = False Then
            MsgBox("权限不够，操作不允许！" & vbCrLf & vbCrLf & _
                   "此操作需要【" & CheckQx & "】权限", MsgBoxStyle.Information)
        ElseIf CheckQx = "进入系统" Then
            ' The switch and exit are logged under the old operator before OC_Curr_Gh is replaced.
            If OC_Curr_Gh <> "" Then
                Call Sysrec_Add(Now, OC_Curr_Gh, "更换操作员 原:" & OC_Curr_Gh & ",新:" & Cmbgh.Text)
                Call Sysrec_Add(Now, OC_Curr_Gh, "退出系统")
            End If
            OC_Curr_Gh = Me.Cmbgh.Text
            ' Runs after OC_Curr_Gh has been set to the new number.
            OC_Curr_Gh_Qx = OC_Read_Ygqx("")
            Call Sysrec_Add(Now, OC_Curr_Gh, "进入系统")
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub
    Private Sub TxtPass_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPass.GotFocus
        ' Aims the on-screen input control at whichever box has focus.
        Me.Uc_input_Num1.Input_Box = Me.TxtPass
        Me.TxtPass.SelectAll()
    End Sub
    Private Sub Cmbgh_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmbgh.GotFocus
        Me.Uc_input_Num1.Input_Box = Me.Cmbgh
    End Sub
    Private Sub txtpass_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPass.KeyDown, Cmbgh.KeyDown
        Call Proc_Cmb_Key(Me, sender, e)
    End Sub
    Private Sub BtnChgpass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnChgpass.Click
        Dim DLG As New frmchgpass()
        If DLG Is Nothing OrElse DLG.IsDisposed Then Exit Sub
        Call DLG.ShowDialog()
        Call DLG.Dispose()
    End Sub
    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub frmenter_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Not Check_Is_TouchScreen_LS_Windows() Then
            Me.PanKey.Visible = False
            ' Width is the enter button's left margin plus the close button's right edge plus 10.
            ' For example, 12 + 200 + 80 + 10 = 302. Centering follows so the resized form is
            ' placed correctly.
            Me.Width = Me.Btnenter.Left + Me.Btnclose.Left + Me.Btnclose.Width + 10
        End If
        Call MyProg.Mdl_公共子程序.Windows_Center(Me)
    End Sub

End Class
