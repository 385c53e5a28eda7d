' A tool window for bulk-editing products: it takes a product grid from its caller and applies one
' chosen change to the product of every row in that grid. Each button handler follows the same
' pattern. It reads the 商品编号 cell of each row, builds one SQL statement per product with
' CNmain.RunSql, and finally shows a completion or failure message. Changes go either to the
' product master table 新商品信息 or to the per-store table 分店价格表, and the store combos filled at Load
' decide which table and store are used. Option Compare Text makes the string tests and Select
' Case matches below compare by text rules rather than binary rules.
Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

Public Class FrmDoc_Tool_Chg
    ''' <summary>
    ''' Grid supplied by the caller; each of its rows, not only selected ones, names a product that
    ''' the buttons change through its 商品编号 cell.
    ''' </summary>
    Private DGV As DataGridView
    ''' <summary>
    ''' Item type handed to the category picker opened by BtnLb_GEt_Click.
    ''' </summary>
    Dim Item_Type As String = "商品"
    Public Sub New(ByRef _Dgv As DataGridView)
        ' 调用Designer所必需的
        InitializeComponent()
        ' 在InitializeComponent()调用之后添加任何初始化
        Call SetIcon(Me)

        DGV = _Dgv
        ' When OC_Check_Ygqx returns False the form is closed straight away and DGV stays set, but
        ' no handler has run yet.
        If Not OC_Check_Ygqx("更改商品", True, "") Then Me.Close() : Exit Sub

    End Sub

    Private Sub TabPage_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the picker lists before any button can be used; the extra fixed entries added here are
    ''' the literal texts that later handlers test for.
    ''' </summary>
    Private Sub frmDOC_Tool_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Fill_Hjh(cmbhjh)
        Call Fill_Splb(cmblb)
        Call Fill_hylb(cmbhylb)
        Call Fill_Qtsx(cmbqtsx)
        Call Fill_Cd(cmbCD)
        Call Fill_Pp(cmbPP)
        cmbzk.Items.Clear()
        cmbzk.Items.Add("零售折扣")
        cmbzk.Items.Add("最低零售折扣")
        cmbzk.Items.Add("近点率")

        '初始化单价item
        cmbdjnew.Items.Clear()
        cmbdjnew.Items.Add("零售价")
        cmbdjnew.Items.Add("批发价")
        cmbdjnew.Items.Add("进货价")
        cmbdjnew.Items.Add("成本单价")
        cmbdjnew.Items.Add("会员价")
        cmbdjnew.Items.Add("吊牌价")
        cmbdjsou.Items.Clear()
        cmbdjsou.Items.Add("零售价")
        cmbdjsou.Items.Add("批发价")
        cmbdjsou.Items.Add("进货价")
        cmbdjsou.Items.Add("成本单价")
        cmbdjsou.Items.Add("会员价")
        cmbdjsou.Items.Add("吊牌价")
        cmbdjsou.Items.Add("最后进货价")
        ' Store lists for the per-store price tools: cmbfdjg_sou is the store being changed and
        ' cmbfdjg_dsg the store whose prices are copied.
        Call Fill_StoreName(cmbfdjg_sou, False, False, True)
        Call Fill_StoreName(cmbfdjg_dsg, False, False, True)
        ' Pseudo-store entry; btnchgfdjg_jgAndZk_Click matches this exact text to read prices from
        ' the product master instead of another store.
        cmbfdjg_dsg.Items.Add("商品档案里的价格折扣")
        Call Fill_StoreName(cmbhjh_Storename, False, False, True)
        ' "商品档案" as a target means the shelf number in 新商品信息 itself, and it is preselected so that
        ' a shelf change with no store chosen goes to the master table.
        cmbhjh_Storename.Items.Add("商品档案")
        cmbhjh_Storename.Text = "商品档案"


        ' Source list for copying shelf numbers; it has the same "商品档案" entry but no default, so
        ' an empty source falls into the per-store branch of btnhjh_copy_Click.
        Call Fill_StoreName(cmbhjh_Storename_copy, False, False, True)
        cmbhjh_Storename_copy.Items.Add("商品档案")

    End Sub

    '转义SQL字符串中的单引号
    Private Function Sql_Str(ByVal V As Object) As String
        ' Nothing and DBNull both become an empty string, so a blank grid cell yields the
        ' condition 商品编号='', which matches no product.
        If V Is Nothing OrElse IsDBNull(V) Then Return ""
        ' Single quotes are doubled so that the value stays inside its quoted SQL literal, e.g.
        ' A'B becomes A''B.
        Return CStr(V).Replace("'", "''")
    End Function

    Private Sub btnchglb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchglb.Click
        Try
            Dim i As Integer
            ' One UPDATE per grid row; rows with a duplicate 商品编号 are simply updated twice with
            ' the same value.
            For i = 0 To DGV.Rows.Count - 1
                Call CNmain.RunSql("update 新商品信息 set 类别='" & Sql_Str(cmblb.Text) & "' where 商品编号='" & Sql_Str(DGV.Rows(i).Cells("商品编号").Value) & "'")
            Next

            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            ' Any exception stops the loop at the failing row; this handler does not undo the
            ' statements already sent for earlier rows.
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
            Exit Sub
        End Try

    End Sub

    Private Sub BtnLb_GEt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLb_GEt.Click
        Dim frm As New frmlb
        If frm Is Nothing OrElse frm.IsDisposed Then Exit Sub
        frm.Set_Item_Type = Item_Type
        frm.Allow_Edit = False
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' cmblb is only filled here after an OK result; btnchglb_Click then writes whatever
            ' text cmblb holds, even if it was typed by hand.
            cmblb.Text = frm.Get_SelectNode_Text
        End If
        frm.Dispose()
    End Sub

    Private Sub btnchg_zt_jf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchg_zt_jf.Click
        Try
            Dim i As Integer
            For i = 0 To DGV.Rows.Count - 1
                ' Concatenating a Boolean into a String gives the words True or False, so the SQL
                ' ends up as e.g. 积分商品=True.
                Call CNmain.RunSql("update 新商品信息 set 积分商品=" & Chkjfsp_flag.Checked & " where 商品编号='" & Sql_Str(DGV.Rows(i).Cells("商品编号").Value) & "'")
            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub btnchg_zt_fd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchg_zt_fd.Click
        Try
            Dim i As Integer
            For i = 0 To DGV.Rows.Count - 1
                Call CNmain.RunSql("update 新商品信息 set 返点商品=" & Chkfdsp_flag.Checked & " where 商品编号='" & Sql_Str(DGV.Rows(i).Cells("商品编号").Value) & "'")
            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub btnchg_zt_stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchg_zt_stop.Click
        Try
            Dim i As Integer
            For i = 0 To DGV.Rows.Count - 1
                Call CNmain.RunSql("update 新商品信息 set 停用=" & Chkstop_flag.Checked & " where 商品编号='" & Sql_Str(DGV.Rows(i).Cells("商品编号").Value) & "'")
            Next

            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub btnchg_zt_tj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchg_zt_tj.Click
        Try
            Dim i As Integer
            For i = 0 To DGV.Rows.Count - 1
                Call CNmain.RunSql("update 新商品信息 set 特价商品=" & Chktjsp_flag.Checked & " where 商品编号='" & Sql_Str(DGV.Rows(i).Cells("商品编号").Value) & "'")
            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub btnchgzk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchgzk.Click
        ' The text of cmbzk is used below as the column name, so it must be one of the discount
        ' columns of 新商品信息.
        If cmbzk.Text = "" Then MessageBox.Show("请先选择更改的折扣项目！") : Exit Sub
        Try
            ' Check_TextBox_To_ZK must pass before CDec runs, so the conversion below only sees
            ' text that this check has accepted.
            If Not Check_TextBox_To_ZK(txtchgzk_zk) Then Exit Sub
            Dim i As Integer
            For i = 0 To DGV.Rows.Count - 1
                ' The decimal places come from the format string, e.g. OC_format_ZK_Xsd "0.00"
                ' gives round(value,2).
                Call CNmain.RunSql("update 新商品信息 set " & cmbzk.Text & "=round(" & CDec(txtchgzk_zk.Text) & "," & Get_Xsd_lenger(OC_format_ZK_Xsd) & ") where 商品编号='" & Sql_Str(DGV.Rows(i).Cells("商品编号").Value) & "'")
            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub btnchgdj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchgdj.Click
        If cmbdjnew.Text = "" Or cmbdjsou.Text = "" Then MessageBox.Show("请先选择更改的单价项目！") : Exit Sub
        Try
            ' The two modes are separate If blocks: the multiply mode runs when optzk is checked
            ' and the add mode when optje is checked.
            If optzk.Checked Then
                If Not IsNumeric(txtchgdj_zk.Text) Then MsgBox("单价录入有误！", MsgBoxStyle.Critical) : Exit Sub
                ' Zero and negative multipliers are refused.
                If CDec(txtchgdj_zk.Text) <= 0 Then MessageBox.Show("折扣要求大于0") : Exit Sub
                Dim i As Integer
                For i = 0 To DGV.Rows.Count - 1
                    ' The new price column is computed inside SQL from the chosen source column,
                    ' e.g. source 零售价 10, factor 0.8 and format "0.00" give round(10*0.8,2) = 8.
                    Call CNmain.RunSql("update 新商品信息 set " & cmbdjnew.Text & "= round(" & cmbdjsou.Text & " *  " & CDec(txtchgdj_zk.Text) & " ," & Get_Xsd_lenger(LOA_Str_dj_xsd) & ") where 商品编号='" & Sql_Str(DGV.Rows(i).Cells("商品编号").Value) & "'")
                Next
            End If
            ' The add mode adds a fixed amount to the source column, e.g. 10 + 2.5 rounded to two
            ' places gives 12.5; Check_TextBox_To_DjJe validates the amount first.
            If optje.Checked Then
                If Not Check_TextBox_To_DjJe(txtchgdj_je) Then Exit Sub
                Dim j As Integer
                For j = 0 To DGV.Rows.Count - 1
                    Call CNmain.RunSql("update 新商品信息 set " & cmbdjnew.Text & "= round(" & cmbdjsou.Text & " + " & CDec(txtchgdj_je.Text) & "," & Get_Xsd_lenger(LOA_Str_dj_xsd) & ") where 商品编号='" & Sql_Str(DGV.Rows(j).Cells("商品编号").Value) & "'")
                Next
            End If


            ' The message appears even when neither mode is checked and no statement was run.
            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
            Exit Sub
        End Try
    End Sub
    '获取小数点位数
    Private Function Get_Xsd_lenger(ByVal V As String) As Integer
        ' The decimal count is the length of the text after the first dot: "0.00" gives 2, "0.0.0"
        ' gives 1.
        Dim SV() As String = V.Split(".")
        ' A format with no dot splits into one part, so the result is 0 and the price is rounded
        ' to a whole number.
        If SV.GetUpperBound(0) = 0 Then Return 0

        Return SV(1).Length

    End Function

    Private Sub btnchghylbzk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchghylbzk.Click
        If cmbhylb.Text = "" Then MessageBox.Show("请先选择更改的会员类！") : Exit Sub
        Try
            If Not Check_TextBox_To_ZK(txtchghylb_zk) Then Exit Sub
            Dim i, IR As Integer
            For i = 0 To DGV.Rows.Count - 1
                ' IR is reset for every product so that a count left from the previous row cannot
                ' stop the insert below.
                IR = 0
                Call CNmain.RunSql("update sp会员折扣 set 折扣= " & CDec(txtchghylb_zk.Text) & " where 商品编号='" & Sql_Str(DGV.Rows(i).Cells("商品编号").Value) & "' and 会员类别='" & Sql_Str(cmbhylb.Text) & "'", IR)
                ' The code relies on IR holding the rows matched by the update: when it stays
                ' below 1 the product has no discount row for this member class, so one is
                ' inserted.
                If IR < 1 Then Call CNmain.RunSql("insert into sp会员折扣 (商品编号,会员类别,折扣) values ('" & Sql_Str(DGV.Rows(i).Cells("商品编号").Value) & "','" & Sql_Str(cmbhylb.Text) & "'," & CDec(txtchghylb_zk.Text) & ")")

            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub btnchgfdjg_flag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchgfdjg_flag.Click
        If cmbfdjg_sou.Text = "" Then MessageBox.Show("请先选择一个更改的分店名称") : cmbfdjg_sou.Focus() : Exit Sub
        Try
            Dim i As Integer
            For i = 0 To DGV.Rows.Count - 1
                ' Only the existing store-price row of each product is changed; products without a
                ' row for that store are left without one.
                Call CNmain.RunSql("update 分店价格表 set 有效=" & chkfdjg_flag.Checked & " where 商品编号='" & Sql_Str(DGV.Rows(i).Cells("商品编号").Value) & "' and 门店名称='" & Sql_Str(cmbfdjg_sou.Text) & "'")
            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub btnchgfdjg_jgAndZk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchgfdjg_jgAndZk.Click
        If cmbfdjg_sou.Text = "" Then MessageBox.Show("请先选择一个更改的分店名称") : cmbfdjg_sou.Focus() : Exit Sub
        If cmbfdjg_dsg.Text = "" Then MessageBox.Show("请先选择一个取值的分店名称") : cmbfdjg_dsg.Focus() : Exit Sub
        Dim D_dr As OleDbDataReader = Nothing

        Try
            Dim i As Integer
            For i = 0 To DGV.Rows.Count - 1
                ' The reader from the previous product is closed before RunSql fills D_dr again.
                If Not IsNothing(D_dr) Then D_dr.Close()

                ' The source is either the product master or another store's price row; the master
                ' query selects 零售价, 零售折扣 and 会员价, the columns that the update below reads.
                If cmbfdjg_dsg.Text = "商品档案里的价格折扣" Then
                    Call CNmain.RunSql("select 商品编号,零售价,零售折扣,会员价 from 新商品信息 where 商品编号='" & Sql_Str(DGV.Rows(i).Cells("商品编号").Value) & "'", D_dr)
                Else
                    Call CNmain.RunSql("select * from 分店价格表 where 商品编号='" & Sql_Str(DGV.Rows(i).Cells("商品编号").Value) & "' and 门店名称='" & Sql_Str(cmbfdjg_dsg.Text) & "'", D_dr)
                End If

                ' A product with no source row is skipped, and its target store row keeps its old
                ' values.
                If D_dr.HasRows = True Then
                    D_dr.Read() : Dim SQLSTR As String = ""
                    ' The values are copied as raw text into the SQL, so the numbers come straight
                    ' from the source row.
                    SQLSTR = "update 分店价格表 set 零售价=" & D_dr("零售价") & ",会员价=" & D_dr("会员价") & ",零售折扣=" & D_dr("零售折扣")
                    If cmbfdjg_dsg.Text = "商品档案里的价格折扣" Then
                        ' Prices taken from the master always mark the target row as valid;
                        ' otherwise the source store's 有效 flag is copied.
                        SQLSTR = SQLSTR & ",有效= " & True
                    Else
                        SQLSTR = SQLSTR & ",有效=" & D_dr("有效")
                    End If
                    ' The product key is taken from the reader row, which matches the grid value
                    ' used in the query.
                    SQLSTR = SQLSTR & " where 商品编号='" & Sql_Str(D_dr("商品编号")) & "' and 门店名称='" & Sql_Str(cmbfdjg_sou.Text) & "'"
                    Call CNmain.RunSql(SQLSTR)
                End If
            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)


        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
            Exit Sub
        Finally
            ' The reader is closed here after a normal run as well as after an error.
            If Not IsNothing(D_dr) Then D_dr.Close()
        End Try
    End Sub

    Private Sub btnhjhchg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnhjh_chg.Click
        Try
            Dim i As Integer
            For i = 0 To DGV.Rows.Count - 1
                Dim SQLSTR As String
                ' "商品档案" writes to the master table; any other text, including an empty one, is
                ' treated as a store name in 分店价格表.
                Select Case cmbhjh_Storename.Text
                    Case "商品档案"
                        Call CNmain.RunSql("update 新商品信息 set 货架号='" & Sql_Str(cmbhjh.Text) & "' where 商品编号='" & Sql_Str(DGV.Rows(i).Cells("商品编号").Value) & "'")
                    Case Else
                        SQLSTR = ""
                        ' The shelf number comes from cmbhjh, and the store comes from
                        ' cmbhjh_Storename.
                        SQLSTR = "update 分店价格表 set 货架号='" & Sql_Str(cmbhjh.Text) & "'"
                        SQLSTR = SQLSTR & " where 商品编号='" & Sql_Str(DGV.Rows(i).Cells("商品编号").Value) & "' and 门店名称='" & Sql_Str(cmbhjh_Storename.Text) & "'"
                        Call CNmain.RunSql(SQLSTR)
                End Select

            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub btnhjh_copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnhjh_copy.Click
        Dim SQLSTR As String = "" : Dim R_HJH As String = "" : Dim D_dr As OleDbDataReader = Nothing
        Try
            Dim i As Integer
            For i = 0 To DGV.Rows.Count - 1
                If Not IsNothing(D_dr) Then D_dr.Close()
                Select Case cmbhjh_Storename_copy.Text
                    Case "商品档案"
                        ' The copy source is picked by cmbhjh_Storename_copy and the target by
                        ' cmbhjh_Storename, so copying from one store to another, or between
                        ' master and store, follows the choice of both combos.
                        SQLSTR = "select 货架号 from 新商品信息 where 商品编号='" & Sql_Str(DGV.Rows(i).Cells("商品编号").Value) & "'"
                    Case Else
                        SQLSTR = "select 货架号 from 分店价格表 where 商品编号='" & Sql_Str(DGV.Rows(i).Cells("商品编号").Value) & "' and 门店名称='" & Sql_Str(cmbhjh_Storename_copy.Text) & "'"
                End Select
                Call CNmain.RunSql(SQLSTR, D_dr)
                ' Products with no source row are skipped without changing the target.
                If D_dr.HasRows = False Then Continue For
                D_dr.Read()
                ' A NULL shelf number is copied as an empty string, so the target's shelf number
                ' is cleared.
                R_HJH = If(IsDBNull(D_dr("货架号")), "", CStr(D_dr("货架号")))
                Select Case cmbhjh_Storename.Text
                    Case "商品档案"
                        Call CNmain.RunSql("update 新商品信息 set 货架号='" & Sql_Str(R_HJH) & "' where 商品编号='" & Sql_Str(DGV.Rows(i).Cells("商品编号").Value) & "'")
                    Case Else
                        SQLSTR = "update 分店价格表 set 货架号='" & Sql_Str(R_HJH) & "'"
                        SQLSTR = SQLSTR & " where 商品编号='" & Sql_Str(DGV.Rows(i).Cells("商品编号").Value) & "' and 门店名称='" & Sql_Str(cmbhjh_Storename.Text) & "'"
                        Call CNmain.RunSql(SQLSTR)
                End Select
            Next

            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
            Exit Sub
        Finally
            ' This closes the reader left open by the last product the loop read.
            If Not IsNothing(D_dr) Then D_dr.Close()
        End Try
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    Private Sub btnchgqtsx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchgqtsx.Click

        Try
            Dim i As Integer
            For i = 0 To DGV.Rows.Count - 1
                ' The text in cmbqtsx is written to every product, and an empty text clears the
                ' field.
                Call CNmain.RunSql("update 新商品信息 set 其它属性='" & Sql_Str(cmbqtsx.Text) & "' where 商品编号='" & Sql_Str(DGV.Rows(i).Cells("商品编号").Value) & "'")
            Next

            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub btnchgcd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchgcd.Click

        Try
            Dim i As Integer
            For i = 0 To DGV.Rows.Count - 1
                Call CNmain.RunSql("update 新商品信息 set 产地='" & Sql_Str(cmbCD.Text) & "' where 商品编号='" & Sql_Str(DGV.Rows(i).Cells("商品编号").Value) & "'")
            Next

            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub btnchgpp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchgpp.Click

        Try
            Dim i As Integer
            For i = 0 To DGV.Rows.Count - 1
                Call CNmain.RunSql("update 新商品信息 set 品牌='" & Sql_Str(cmbPP.Text) & "' where 商品编号='" & Sql_Str(DGV.Rows(i).Cells("商品编号").Value) & "'")
            Next

            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub btnfdjg_lszk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfdjg_lszk.Click
        If Not Check_TextBox_To_ZK(txtfdjg_lszk) Then Exit Sub
        Try
            Dim i As Integer
            For i = 0 To DGV.Rows.Count - 1
                ' The store discount is rounded to the same decimal places as the master discount
                ' in btnchgzk_Click, e.g. format "0.0" gives one place.
                Call CNmain.RunSql("update 分店价格表 set 零售折扣=round(" & CDec(txtfdjg_lszk.Text) & "," & Get_Xsd_lenger(OC_format_ZK_Xsd) & ") where 商品编号='" & Sql_Str(DGV.Rows(i).Cells("商品编号").Value) & "' and 门店名称='" & Sql_Str(cmbfdjg_sou.Text) & "'")
            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub btnfdjg_hyj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfdjg_hyj.Click
        ' This checks only that the text is numeric; unlike the discount tools there is no range
        ' check, so zero and negative values are written as entered.
        If Not IsNumeric(txtfdjg_hyj.Text) Then MessageBox.Show("会员价录入有误,请录入数值!") : Exit Sub
        Try
            Dim i As Integer
            For i = 0 To DGV.Rows.Count - 1
                Call CNmain.RunSql("update 分店价格表 set 会员价=" & CDec(txtfdjg_hyj.Text) & " where 商品编号='" & Sql_Str(DGV.Rows(i).Cells("商品编号").Value) & "' and 门店名称='" & Sql_Str(cmbfdjg_sou.Text) & "'")
            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub btnfdjg_lsj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfdjg_lsj.Click
        ' The store comes from cmbfdjg_sou, the same selection used by the other per-store price
        ' buttons.
        If Not IsNumeric(txtfdjg_lsj.Text) Then MessageBox.Show("零售价录入有误,请录入数值!") : Exit Sub
        Try
            Dim i As Integer
            For i = 0 To DGV.Rows.Count - 1
                Call CNmain.RunSql("update 分店价格表 set 零售价= " & CDec(txtfdjg_lsj.Text) & " where 商品编号='" & Sql_Str(DGV.Rows(i).Cells("商品编号").Value) & "' and 门店名称='" & Sql_Str(cmbfdjg_sou.Text) & "'")
            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
            Exit Sub
        End Try
    End Sub
End Class
