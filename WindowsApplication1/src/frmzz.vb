' Moves an amount between two settlement-method accounts by recording an outgoing entry on the
' source and an incoming entry on the destination. The constructor closes the form if the
' permission check fails, and Load fills the pickers. Choosing an account shows its current
' balance, and Enter moves focus on. Text comparison here is case-insensitive, which also governs
' the same-account check.
Option Compare Text

Public Class frmzz
    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        MyProg.Mdl_公共子程序.SetIcon(Me)
        ' If the permission check fails, the form is closed and the icon remains the only setup
        ' done.
        If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("转帐", True, "") Then
            Me.Close()
            Exit Sub
        End If

    End Sub

    Private Sub frmzz_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        clear_val()
    End Sub

    Private Sub clear_val()
        Mdl_填充.Fill_JSFS(cmbjsfs_sou, "", False)
        Mdl_填充.Fill_JSFS(cmbjsfs_dsg, "", False)
        Mdl_填充.Fill_Yggh(cmbjsr)
        Mdl_填充.Fill_Ywdjbz(cmbdjbz)
    End Sub

    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles btnok.Click
        Dim dj_val1 As Decimal
        Dim dj_val As Decimal

        If cmbjsfs_sou.Text = "" Or cmbjsfs_dsg.Text = "" Then
            MessageBox.Show("请先选择转帐的帐户")
            Exit Sub
        End If
        ' Under Option Compare Text, names differing only in letter case count as the same
        ' account.
        If cmbjsfs_sou.Text = cmbjsfs_dsg.Text Then
            MessageBox.Show("转帐的帐户不能相同")
            Exit Sub
        End If
        If Not IsNumeric(txtzzje.Text) Then
            MessageBox.Show("转帐金额录入有误！")
            Exit Sub
        Else
            dj_val1 = CType(txtzzje.Text, Decimal)
            ' Rounds by formatting with the document's decimal format and parsing back. If that
            ' format keeps two decimals, 0.004 becomes 0.00, which the next check rejects.
            dj_val = CType(dj_val1.ToString(LOA_Str_dj_xsd), Decimal)
            If dj_val <= 0 Then
                MessageBox.Show("转帐金额录入有误！")
                Exit Sub
            End If
            If dj_val > MyVal.Mdl_全局常量.OC_Max_Val Then
                MessageBox.Show("转帐金额过大！")
                Exit Sub
            End If
        End If

        ' Both checks run before the confirmation prompt, and either returning False ends the
        ' click silently.
        If Not MyProg.Mdl_公共子程序.END_QCJZ(False) Then Exit Sub
        If Not MyProg.Mdl_公共子程序.Check_JZ_Date(DTPrq.Value) Then
            Exit Sub
        End If
        If MessageBox.Show("您确认要开始转帐吗？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim mydjstruct_out As New MyDJ.Mdl_金额_收款单_付款单._DJStruct_Crjjr

        mydjstruct_out.DjType = YwDj_Type.Cj
        mydjstruct_out.DjType_djbh = ""
        mydjstruct_out.gh = cmbjsr.Text
        mydjstruct_out.Hykh = ""
        ' The source account gets the negated amount, so a transfer of 50 writes -50 there and +50
        ' to the destination.
        mydjstruct_out.je = dj_val * -1
        mydjstruct_out.StoreName = OC_Curr_StoreName
        mydjstruct_out.Jsfs = cmbjsfs_sou.Text
        mydjstruct_out.Rq = DTPrq.Value
        mydjstruct_out.Ywy = ""
        mydjstruct_out.Bz = cmbdjbz.Text
        mydjstruct_out.Jqbh = OC_Curr_jqbh

        ' The incoming entry is only added once the outgoing one has been recorded. Both entries
        ' are in one transaction, so if either fails neither account changes.
        CNmain.BeginTransaction()
        If Not MyDJ.Mdl_金额_收款单_付款单.Crjjr_Add(mydjstruct_out) Then CNmain.Rollback() : Exit Sub

        Dim mydjstruct_in As New MyDJ.Mdl_金额_收款单_付款单._DJStruct_Crjjr

        mydjstruct_in.DjType = YwDj_Type.Rj
        mydjstruct_in.DjType_djbh = ""
        mydjstruct_in.gh = cmbjsr.Text
        mydjstruct_in.Hykh = ""
        mydjstruct_in.je = dj_val
        mydjstruct_in.StoreName = OC_Curr_StoreName
        mydjstruct_in.Jsfs = cmbjsfs_dsg.Text
        mydjstruct_in.Rq = DTPrq.Value
        mydjstruct_in.Ywy = ""
        mydjstruct_in.Bz = cmbdjbz.Text
        mydjstruct_in.Jqbh = OC_Curr_jqbh

        If Not MyDJ.Mdl_金额_收款单_付款单.Crjjr_Add(mydjstruct_in) Then CNmain.Rollback() : Exit Sub
        CNmain.Commit()

        MessageBox.Show("转帐成功!" & vbCrLf & "您可以在【出入金查询】窗口查看")


        ' Setting DialogResult closes the form when it was opened with ShowDialog and lets the
        ' caller see success.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmbjsfs_sou_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbjsfs_sou.SelectedIndexChanged
        txtje_sou.Text = MyProg.Mdl_公共子程序.Get_JSFS_Je(cmbjsfs_sou.Text).ToString(LOA_Str_dj_xsd)
    End Sub

    Private Sub cmbjsfs_dsg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbjsfs_dsg.SelectedIndexChanged
        txtje_dsg.Text = MyProg.Mdl_公共子程序.Get_JSFS_Je(cmbjsfs_dsg.Text).ToString(LOA_Str_dj_xsd)
    End Sub

    Private Sub focusmove_KeyDown(sender As Object, e As KeyEventArgs) Handles _
      cmbjsfs_sou.KeyDown, cmbdjbz.KeyDown, cmbjsr.KeyDown, txtzzje.KeyDown, _
      cmbjsfs_dsg.KeyDown, DTPrq.KeyDown

        If (e.KeyCode = Keys.Enter) Then
            ' Moves forward through tab stops, including nested controls, and wraps to the first
            ' one after the last.
            Me.SelectNextControl(sender, True, True, True, True)
        End If
    End Sub
End Class
