' Lists products whose stock is below their lower limit (库存下限), optionally counting quantities
' already on pending purchase orders as stock. Find_sp turns the find control's condition into
' SQL, reads the rows through CNmain.RunSql, and gives the reader, a new DataTable and DGV to
' CLass_Dgv, which fills the table, appends a sum row and binds the grid. Check_Qx then applies
' the user's column permissions to the grid. The print and column-settings dialogs refer to the
' grid by the key from Get_Tab_Dgv_Name.
Option Compare Text

Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx


Public Class frmreport_kcbj
    Private CLass_Dgv As New Class_SQLRD_DT_DGV
    Private Dt As New DataTable

    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        ' If the user lacks the stock-alarm report permission, the form closes inside its own
        ' constructor and skips the rest of the setup.
        If Not Mdl_相关函数_员工.OC_Check_Ygqx("报表_库存报警", True, "") Then
            Me.Close()
            Exit Sub
        End If


    End Sub


 
    Private Sub my_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Fill_Uc_Find_windows_Sp(UC_find_windows_sp1) '自动提取数据到组合框

        ' If this changes the box's state, CheckedChanged fires and writes the same value back to
        ' storage.
        chkTx_lowtx.Checked = LOC_Int_Tx_kc_lowtx
        '自动调节UC_find
        UC_find_windows_sp1_Resize(Me, Nothing)

    End Sub

    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        Dim frmprndgv As New frmprndgv(DGV, Get_Tab_Dgv_Name, "库存报警", "")
        ' The print form is shown only if it was not disposed while being built.
        If frmprndgv Is Nothing OrElse frmprndgv.IsDisposed Then Exit Sub

        frmprndgv.ShowDialog()
        frmprndgv.Dispose()


    End Sub

    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Find_sp()
    End Sub


    Public Sub Find_sp()
        Dim SumcolText As String = "商品名称"
        ' These are the columns totalled in the sum row, and SumcolText names the column that
        ' carries the row's label.
        Dim sumcolArray() As String = {"库存数量", "预订数量", "欠缺数量"} '没有隐藏列
        Dim SQL_Condition As String = ""


        Dim rd As OleDbDataReader = Nothing
        Me.Cursor = Cursors.WaitCursor
        Try

            Dim sql_gysid As String = ""
            Dim strSQL As String

            '--------
            '先取条件
            SQL_Condition = UC_find_windows_sp1.Get_SQLstr("", "")

            ' The condition becomes a subquery of product codes, which is reused in the
            ' pending-order total and in the main WHERE clause.
            If SQL_Condition <> "" Then
                sql_gysid = " select 商品编号 from 新商品信息 "
                sql_gysid += " where  (" & SQL_Condition & ")"
            End If


            '读取待审核单
            If chkjhyd.Checked Then '将进货待审核按数量计算
                '先查询所有待审核数量
                Dim jhyd_SQL As String = "select 商品编号,sum(数量) as 预订数量  from 进货待审核单明细表 "
                If sql_gysid <> "" Then
                    jhyd_SQL += " where 商品编号 in (" & sql_gysid & ")"
                End If
                jhyd_SQL += " group by 商品编号"

                ' The left join keeps products with no pending orders, and for those products 预订数量
                ' is null.
                strSQL = _
                "select 新商品信息.商品编号,新商品信息.条形码,新商品信息.商品名称,新商品信息.类别,新商品信息.单位,新商品信息.数量 as 库存数量,jhyd.预订数量,新商品信息.库存下限,新商品信息.库存下限-新商品信息.数量-jhyd.预订数量  as 欠缺数量,新商品信息.最后进货时间,新商品信息.进货价,新商品信息.最后进货价 " & _
                "from 新商品信息 left join (" & jhyd_SQL & ") jhyd on 新商品信息.商品编号=jhyd.商品编号 "
                ' With no pending quantity, only the lower limit minus stock must be positive.
                ' Otherwise the pending quantity is subtracted as well. For example, a limit of 50
                ' with stock of 30 and 15 pending leaves a shortage of 5, so the row is shown.
                ' With 25 pending the result is -5, so the row is dropped.
                strSQL += " where ((jhyd.预订数量 is null and 新商品信息.库存下限-新商品信息.数量>0) or 新商品信息.库存下限-新商品信息.数量-jhyd.预订数量>0)"

            Else
                strSQL = _
                "select 新商品信息.商品编号,新商品信息.条形码,新商品信息.商品名称,新商品信息.类别,新商品信息.单位,新商品信息.数量 as 库存数量,0 as 预订数量,新商品信息.库存下限,新商品信息.库存下限-新商品信息.数量   as 欠缺数量,新商品信息.最后进货时间,新商品信息.进货价,新商品信息.最后进货价 " & _
                "from 新商品信息 "
                ' A product exactly at its limit, for example limit 10 and stock 10, gives 0 and
                ' is not listed.
                strSQL += " where 新商品信息.库存下限-新商品信息.数量>0"
            End If

            ' Both branches already end in a WHERE clause, so the code filter is joined with AND.
            If sql_gysid <> "" Then '已做条件
                strSQL += " and 新商品信息.商品编号 in (" & sql_gysid & ")"
            End If

            strSQL += " order by 新商品信息.商品编号"


            Prompt_Proc_Disp("软件正在处理，请稍等。。。")


            CNmain.RunSql(strSQL, rd)

            ' A fresh table on each search keeps earlier results out of the new grid.
            Dt = New DataTable

            CLass_Dgv.T_Dt = Dt '数据赋值，默认必要
            CLass_Dgv.T_SQLreader = rd '数据赋值，设定为数据集。赋值后，不要再关闭。2选1
            CLass_Dgv.T_Dgv = DGV '数据赋值，默认必要
            CLass_Dgv.T_Sumcol_Text = SumcolText '数据赋值，默认必要
            CLass_Dgv.T_Sumcol_hjcols = sumcolArray '数据赋值，默认必要
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()
            ' The table is filled first, then the sum row is added, and only then is it bound to
            ' the grid.
            CLass_Dgv.OC_SQLreader_fill_DT()
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")


            CLass_Dgv.OC_Dt_To_Dgv()

            ' Permissions are applied after binding because binding brings in the new columns.
            Check_Qx()

        Catch ex As Exception
            MsgBox("统计出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' rd stays Nothing if RunSql never assigned it.
            If Not IsNothing(rd) Then
                rd.Close()
            End If
            Me.Cursor = Cursors.Default

            Prompt_Proc_Close()

        End Try

    End Sub

    Private Sub Check_Qx()
        Dim Hidden_Col_Name_arry() As String = {"最后进货价"}
        Dim notjinbu_Col_Names() As String = {"库存数量"}

        Set_DGV_YgQx(DGV, Hidden_Col_Name_arry, notjinbu_Col_Names)


    End Sub


    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub BtnDgvSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click
        Dim DgvMenu As frmDgvMenu
        DgvMenu = New frmDgvMenu(Me, DGV, Get_Tab_Dgv_Name, Nothing, Nothing)

        DgvMenu.Left = MousePosition.X
        DgvMenu.Top = MousePosition.Y

        DgvMenu.ShowDialog()
        DgvMenu.Dispose()

        ' Column permissions are applied again once the settings dialog closes.
        Check_Qx()
    End Sub

    Private Function Get_Tab_Dgv_Name() As String
        ' This form-and-grid name is the shared key for the print layout, the column settings and
        ' the table name.
        Return Me.Name & "." & DGV.Name
    End Function

    Private Sub btnlooksp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlooksp.Click
        Look_Doc()
    End Sub

    Private Sub Look_Doc()

        If DGV.CurrentRow Is Nothing Then
            MsgBox("请先在表格中选中商品！", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim business_Doc As New Class_SP
        business_Doc.OPEN_window_SP_Look(DGV.Rows(DGV.CurrentRow.Index).Cells("商品编号").Value.ToString)


    End Sub

    Private Sub chkTx_lowtx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTx_lowtx.CheckedChanged

        ' The setting is stored as 1 or 0.
        LOC_Int_Tx_kc_lowtx = IIf(chkTx_lowtx.Checked, 1, 0)
        write_gsxx_simp_para("库存超出下限提醒", LOC_Int_Tx_kc_lowtx.ToString)

    End Sub

    Private Sub UC_find_windows_sp1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles UC_find_windows_sp1.Resize
        ' The panel's height covers the find control's top offset plus its height.
        Pan_find.Height = UC_find_windows_sp1.Height + UC_find_windows_sp1.Top
    End Sub
End Class
