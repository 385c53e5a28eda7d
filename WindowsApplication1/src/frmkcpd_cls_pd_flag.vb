' Lets the user clear the list of counted goods for one warehouse or for all of them, and browse
' the goods that were or were not counted. The warehouse combo is filled on load and drives every
' query: an empty selection or "所有仓库" drops the warehouse filter. The two menu handlers build an
' IN or NOT IN subquery condition and pass it to Disp_SP, which opens the search form as a modal
' dialog.
Option Compare Text
Public Class frmkcpd_cls_pd_flag
    Dim SqlStr As New System.Text.StringBuilder
    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub
    Private Sub BtnCLs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCLs.Click
        ' Answering No leaves the data untouched.
        If MsgBox("您确认要操作吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Try
            Call Mdl_prompt.Prompt_Proc_Disp("软件正在处理，请稍等。。。")

            SqlStr = New System.Text.StringBuilder
            ' Single quotes in the warehouse name are doubled so the name stays inside the SQL
            ' literal; with no filter, every row of the table is deleted.
            SqlStr.Append("delete * from [盘点过商品清单] ").Append(IIf(Me.cmbck.Text = "" Or Me.cmbck.Text = "所有仓库", "", " where [仓库]='" & Replace(Me.cmbck.Text, "'", "''") & "'"))
            Mdl_数据库相关.CNmain.RunSql(SqlStr.ToString)
            ' The progress prompt is closed on both the success and failure paths, so it never
            ' stays on screen.
            Call Mdl_prompt.Prompt_Proc_Close()
            MsgBox("操作成功！")
        Catch ex As Exception
            Call Mdl_prompt.Prompt_Proc_Close()
            MsgBox("操作失败！" & vbCrLf & vbCrLf & ex.Message())

            Exit Sub
        End Try
    End Sub
    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call Mdl_填充.Fill_Ck(Me.cmbck, YwDj_Type.Pd_zsd, True, True, True)
    End Sub

    Private Sub btnSet_sp_find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btntool.Click
        ' MousePosition is in screen coordinates, so the menu opens at the cursor.
        Me.ContextMenuStrip1.Show(MousePosition.X(), MousePosition.Y())
    End Sub
    Private Sub 查看仓库里没有盘点过的商品ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看仓库里没有盘点过的商品ToolStripMenuItem.Click
        Dim Find_sqlstr As String
        Find_sqlstr = " 新商品信息.[商品编号] not in ("
        Find_sqlstr = Find_sqlstr & "select [商品编号] from [盘点过商品清单]"
        ' For example, warehouse A gives " 新商品信息.[商品编号] not in (select [商品编号] from [盘点过商品清单]
        ' where [仓库]='A' )".
        Find_sqlstr = Find_sqlstr & " " & IIf(Me.cmbck.Text = "" Or Me.cmbck.Text = "所有仓库", "", " where [仓库]='" & Replace(Me.cmbck.Text, "'", "''") & "'")
        Find_sqlstr = Find_sqlstr & " )"

        Call Disp_SP(Find_sqlstr)
    End Sub
    Private Sub 查看仓库里盘点过的商品ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看仓库里盘点过的商品ToolStripMenuItem.Click
        Dim Find_sqlstr As String
        Find_sqlstr = " 新商品信息.[商品编号] in ("
        Find_sqlstr = Find_sqlstr & "select [商品编号] from [盘点过商品清单]"
        Find_sqlstr = Find_sqlstr & " " & IIf(Me.cmbck.Text = "" Or Me.cmbck.Text = "所有仓库", "", " where [仓库]='" & Replace(Me.cmbck.Text, "'", "''") & "'")
        Find_sqlstr = Find_sqlstr & " )"

        Call Disp_SP(Find_sqlstr)
    End Sub
    Private Sub Disp_SP(ByVal Find_sqlstr As String)
        Dim frm2 As New frmDoc_Find
        If Not (frm2 Is Nothing OrElse frm2.IsDisposed) Then
        Else
            Exit Sub
        End If

        ' The search form is configured before ShowDialog, because ShowDialog blocks until the
        ' form is closed.
        frm2.UC_Select_Ck1.Init_Val_Samp_CK(Me.cmbck.Text)
        frm2.Set_Window_Work_State("多选")

        frm2.Set_Window_Findsql(Find_sqlstr, True)
        frm2.WindowState = FormWindowState.Normal
        frm2.BtnSelect_Sp_2.Visible = False
        frm2.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frm2.Dispose()
    End Sub

    Private Sub 盘点说明ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 盘点说明ToolStripMenuItem.Click
        Call MyProg.Show_Help("仓库管理")
    End Sub
    Public Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Call MyProg.SetIcon(Me)
    End Sub
End Class
