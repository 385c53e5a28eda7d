' Builds a price comparison across the selected stores and shows it in the grid. For each store,
' Find_sp builds one query that joins that store's price rows with product details and with stock
' summed over the store's warehouses. It joins these with union all, sorts by product number, and
' pivots the reader into one table row per product with a group of six columns per store. Optional
' filters then drop rows, the table is bound through CLass_Dgv, and Check_Qx applies column
' permissions. Option Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

Public Class FrmReport_Fdjgbjb

    ''' <summary>
    ''' Set up by Find_sp on every query and reused later by the header-click handler, so sorting
    ''' acts on the last bound table.
    ''' </summary>
    Private CLass_Dgv As New Class_SQLRD_DT_DGV  '表格类
    ''' <summary>
    ''' Replaced with a new table on each query, so earlier results are never merged into the new
    ''' ones.
    ''' </summary>
    Private Dt As New DataTable   '要显示的数据表

    Public Sub New()
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)

        ' If the permission check fails, the form closes from inside its own constructor.
        If OC_Check_Ygqx("报表_分店价格比较表", True, "") = False Then
            Me.Close() : Exit Sub
        Else

        End If
    End Sub

    Private Sub my_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The handler is called once by hand so the panel height fits the filled find control
        ' before any real resize happens.
        Fill_Uc_Find_windows_Sp(UC_find_windows_sp1)
        UC_find_windows_sp1_Resize(Me, Nothing)

        Uc_Select_StoreName1.Init_Val(False, True) '初始化多选门店控件

    End Sub

    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        ' The print dialog receives the same "form.grid" key as the table class, so both refer to
        ' the same grid identity.
        Dim TF As New frmprndgv(DGV, Get_Tab_Dgv_Name, "分店价格比较表", "")
        If TF Is Nothing OrElse TF.IsDisposed Then : Exit Sub : End If
        TF.ShowDialog()
        TF.Dispose()
    End Sub

    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Find_sp()
    End Sub

    ''' <summary>
    ''' Each early Exit Sub inside the Try still runs the Finally block, so the cursor and progress
    ''' prompt are always reset.
    ''' </summary>
    Sub Find_sp()
        Dim Str_SumColText As String = ""
        Dim Str_SumColhjvals(-1) As String
        Dim Str_prompt As String = ""
        Dim r As OleDb.OleDbDataReader = Nothing

        Cursor = Cursors.WaitCursor

        Try
            Dim Arr_StoreName() As String = Nothing
            Arr_StoreName = Uc_Select_StoreName1.Get_Select_StoreName_To_Arr

            If IsNothing(Arr_StoreName) = True Then
                MessageBox.Show("请先选择分店名称！") : Exit Sub
            End If
            ' An upper bound of 0 means exactly one store is selected, and a comparison needs at
            ' least two.
            If Arr_StoreName.GetUpperBound(0) = 0 Then
                MessageBox.Show("至少需要选中2个门店！") : Exit Sub
            End If


            Dim Arr(-1) As String
            Dim Sqlstr As String = ""
            Dim Sqlstr_mingxi As String = ""
            Dim Sqlstr_kc As String = ""
            Dim i As Integer
            For i = 0 To Arr_StoreName.GetUpperBound(0)

                Sqlstr_mingxi = "select 新商品信息.商品编号,新商品信息.条形码,新商品信息.商品名称,新商品信息.产地,新商品信息.品牌,新商品信息.季节,新商品信息.类别,新商品信息.单位"
                Sqlstr_mingxi += " ,分店价格表.门店名称,分店价格表.有效,分店价格表.零售价,分店价格表.零售折扣,分店价格表.会员价,分店价格表.货架号 "
                ' A left join from the price table keeps every price row for the store, even when
                ' no matching product details exist.
                Sqlstr_mingxi += " from  分店价格表 left join 新商品信息 on 新商品信息.商品编号=分店价格表.商品编号 "
                ' Single quotes are doubled so a store name containing an apostrophe stays a valid
                ' SQL literal.
                Sqlstr_mingxi += " where 分店价格表.门店名称 ='" & Replace(Arr_StoreName(i), "'", "''") & "'"

                Str_prompt = UC_find_windows_sp1.Get_SQLstr(Arr_StoreName(i), "")
                If Str_prompt <> "" Then
                    ' The find control's condition is wrapped in parentheses so any OR inside it
                    ' cannot escape the store restriction.
                    Sqlstr_mingxi += " and  (" & Str_prompt & ")"
                End If

                Sqlstr_kc = "select 名称 as 仓库 from 仓库信息 where 门店名称='" & Replace(Arr_StoreName(i), "'", "''") & "'"
                ' Finds the store's warehouses and sums quantity per product across them; a
                ' product with no stock rows gets no row here.
                Sqlstr_kc = "select [商品编号],sum(数量) as  库存数 from spyscmb where 仓库 in (" & Sqlstr_kc & ") group by 商品编号"

                Sqlstr = ""

                Sqlstr = "select sp.商品编号,sp.条形码,sp.商品名称,sp.产地,sp.品牌,sp.季节,sp.类别,sp.单位"
                Sqlstr += " ,sp.门店名称,sp.有效,sp.零售价,sp.零售折扣,sp.会员价,sp.货架号,ck.库存数 "

                ' With a left join, a priced product that has no stock keeps its row, and its 库存数
                ' is null.
                Sqlstr += " from  (" & Sqlstr_mingxi & ") as sp left join (" & Sqlstr_kc & ") as ck on sp.商品编号=ck.商品编号"

                ' The array grows by one slot per store, so Arr ends with the same length as
                ' Arr_StoreName.
                ReDim Preserve Arr(i)
                Arr(i) = Sqlstr

            Next

            Dim Str_Sql As String = ""
            ' With stores A and B the result is "( qA ) union all ( qB )". Union all keeps rows
            ' from every store, even identical ones.
            For i = 0 To Arr.GetUpperBound(0)
                If i = 0 Then  '第一行
                    Str_Sql = "  ( " & Arr(i) & " ) "
                Else
                    Str_Sql += " union all " & " ( " & Arr(i) & " )"
                End If
            Next

            ' The order by applies to the whole union, so each product's rows from different
            ' stores come out next to each other. The pivot loop below depends on this.
            Str_Sql += " order by sp.商品编号"

            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(Str_Sql, r)

            Dt = New DataTable
            ' The table has 6 fixed columns plus 6 per store, so 3 stores give 24 columns. Each
            ' per-store column is named store name + CRLF + field, which shows as a two-line
            ' header.
            Dt.Columns.Add("序号", GetType(Integer))
            Dt.Columns.Add("商品编号", GetType(String))
            Dt.Columns.Add("条形码", GetType(String))
            Dt.Columns.Add("商品名称", GetType(String))
            Dt.Columns.Add("类别", GetType(String))
            Dt.Columns.Add("单位", GetType(String))
            For i = 0 To Arr_StoreName.GetUpperBound(0)

                Dt.Columns.Add(Arr_StoreName(i) & vbCrLf & "有效", GetType(Boolean))
                Dt.Columns.Add(Arr_StoreName(i) & vbCrLf & "零售价", GetType(Decimal))
                Dt.Columns.Add(Arr_StoreName(i) & vbCrLf & "零售折扣", GetType(Decimal))
                Dt.Columns.Add(Arr_StoreName(i) & vbCrLf & "会员价", GetType(Decimal))
                Dt.Columns.Add(Arr_StoreName(i) & vbCrLf & "货架号", GetType(String))
                Dt.Columns.Add(Arr_StoreName(i) & vbCrLf & "库存数", GetType(Decimal))

            Next

            Dim Dr As DataRow
            Dim Str_oldsp As String = ""
            Do While r.Read()

                ' Because rows arrive sorted, a repeated product number fills that store's columns
                ' in the last table row. For example, rows (P1,A), (P1,B), (P2,A) give two rows:
                ' P1 with A and B filled, and P2 with only A filled.
                If Str_oldsp = r("商品编号") Then
                    '同一商品编号上一行，则加上后面的列值
                    With Dt.Rows(Dt.Rows.Count - 1)
                        .Item(r("门店名称") & vbCrLf & "有效") = r("有效")
                        .Item(r("门店名称") & vbCrLf & "零售价") = r("零售价")
                        .Item(r("门店名称") & vbCrLf & "零售折扣") = r("零售折扣")
                        .Item(r("门店名称") & vbCrLf & "会员价") = r("会员价")
                        .Item(r("门店名称") & vbCrLf & "货架号") = r("货架号")
                        .Item(r("门店名称") & vbCrLf & "库存数") = r("库存数")
                    End With
                Else
                    Dr = Dt.NewRow
                    ' The sequence number is 1-based, taken from the row count before the add.
                    Dr("序号") = Dt.Rows.Count + 1
                    Dr("商品编号") = r("商品编号")
                    Dr("条形码") = r("条形码")
                    Dr("商品名称") = r("商品名称")
                    Dr("类别") = r("类别")
                    Dr("单位") = r("单位")
                    ' Per-store columns are written only when the reader row has a store name,
                    ' because the column names are built from it.
                    If OC_DbFiledVal_Ret_StrVal(r("门店名称")) <> "" Then
                        Dr(r("门店名称") & vbCrLf & "有效") = r("有效")
                        Dr(r("门店名称") & vbCrLf & "零售价") = r("零售价")
                        Dr(r("门店名称") & vbCrLf & "零售折扣") = r("零售折扣")
                        Dr(r("门店名称") & vbCrLf & "会员价") = r("会员价")
                        Dr(r("门店名称") & vbCrLf & "货架号") = r("货架号")
                        Dr(r("门店名称") & vbCrLf & "库存数") = r("库存数")
                    End If

                    Dt.Rows.Add(Dr)

                    Str_oldsp = r("商品编号")
                End If
            Loop

            ' Keeps only products whose discount, retail price or member price differs between at
            ' least two stores.
            If chkOnly_Disp_NoSamp.Checked = True Then
                '去除价格、折扣相同的商品
                Dim dj(0) As Decimal
                Dim zk(0) As Decimal
                Dim hydj(0) As Decimal
                Dim j As Integer
                ' The loop runs backward so RemoveAt never shifts a row that has not been visited
                ' yet.
                For j = Dt.Rows.Count - 1 To 0 Step -1
                    If j > Dt.Rows.Count - 1 Then : Exit For : End If
                    ' The three arrays are filled per store in the same order, so index i always
                    ' refers to the same store in each array.
                    For i = 0 To Arr_StoreName.GetUpperBound(0)
                        ReDim Preserve dj(i)
                        dj(i) = OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(j).Item(Arr_StoreName(i) & vbCrLf & "零售折扣"))
                        ReDim Preserve zk(i)
                        zk(i) = OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(j).Item(Arr_StoreName(i) & vbCrLf & "零售价"))
                        ReDim Preserve hydj(i)
                        hydj(i) = OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(j).Item(Arr_StoreName(i) & vbCrLf & "会员价"))
                    Next

                    Dim b As Boolean = False
                    ' Only neighbouring stores are compared. If every neighbouring pair is equal,
                    ' all stores are equal. For example, 10, 10, 12 differs at i=1, so the row is
                    ' kept.
                    For i = 0 To Arr_StoreName.GetUpperBound(0) - 1
                        If dj(i) <> dj(i + 1) Then : b = True
                        End If
                        If zk(i) <> zk(i + 1) Then : b = True
                        End If
                        If hydj(i) <> hydj(i + 1) Then : b = True
                        End If
                        If b = True Then : Exit For : End If
                    Next

                    If b = False Then
                        '如果所有价格、折扣相同，则删除该商品
                        Dt.Rows.RemoveAt(j)
                    End If
                Next
            End If

            ' Removes products whose stock is zero in every selected store; a row stays if any
            ' store has nonzero stock.
            If ChkKcsl_Zero_NoDisp.Checked = True Then
                '去除所有门店库存为0的商品
                Dim kc(0) As Decimal

                Dim j As Integer
                ' Same backward removal as above, for the same reason.
                For j = Dt.Rows.Count - 1 To 0 Step -1
                    If j > Dt.Rows.Count - 1 Then : Exit For : End If
                    For i = 0 To Arr_StoreName.GetUpperBound(0)
                        ReDim Preserve kc(i)
                        kc(i) = OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(j).Item(Arr_StoreName(i) & vbCrLf & "库存数"))
                    Next

                    Dim b As Boolean = False
                    For i = 0 To Arr_StoreName.GetUpperBound(0)
                        If kc(i) <> 0 Then : b = True
                        End If
                        If b = True Then : Exit For : End If
                    Next

                    If b = False Then
                        '如果所有门店库存为0，则删除该商品

                        Dt.Rows.RemoveAt(j)
                    End If
                Next
            End If

            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_Dgv = DGV
            ' The sum text and sum-column list are empty, so no totals are requested from the
            ' table class.
            CLass_Dgv.T_Sumcol_Text = Str_SumColText
            CLass_Dgv.T_Sumcol_hjcols = Str_SumColhjvals
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True

            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()

            ' Binding must happen before the formatting loop below, which looks up grid columns by
            ' their composite names.
            CLass_Dgv.OC_Dt_To_Dgv()

            For i = 0 To Arr_StoreName.GetUpperBound(0)
                ' The boolean column gets no format string and centered alignment. The decimal
                ' columns use the shared price, discount and quantity formats.
                DGV.Columns(Arr_StoreName(i) & vbCrLf & "有效").DefaultCellStyle.Format = ""
                DGV.Columns(Arr_StoreName(i) & vbCrLf & "有效").Width = 80
                DGV.Columns(Arr_StoreName(i) & vbCrLf & "有效").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                DGV.Columns(Arr_StoreName(i) & vbCrLf & "有效").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

                DGV.Columns(Arr_StoreName(i) & vbCrLf & "零售价").DefaultCellStyle.Format = LOA_Str_dj_xsd
                DGV.Columns(Arr_StoreName(i) & vbCrLf & "零售价").Width = 100
                DGV.Columns(Arr_StoreName(i) & vbCrLf & "零售价").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DGV.Columns(Arr_StoreName(i) & vbCrLf & "零售价").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                DGV.Columns(Arr_StoreName(i) & vbCrLf & "零售折扣").DefaultCellStyle.Format = OC_format_ZK_Xsd
                DGV.Columns(Arr_StoreName(i) & vbCrLf & "零售折扣").Width = 100
                DGV.Columns(Arr_StoreName(i) & vbCrLf & "零售折扣").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DGV.Columns(Arr_StoreName(i) & vbCrLf & "零售折扣").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                DGV.Columns(Arr_StoreName(i) & vbCrLf & "会员价").DefaultCellStyle.Format = LOA_Str_dj_xsd
                DGV.Columns(Arr_StoreName(i) & vbCrLf & "会员价").Width = 100
                DGV.Columns(Arr_StoreName(i) & vbCrLf & "会员价").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DGV.Columns(Arr_StoreName(i) & vbCrLf & "会员价").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                DGV.Columns(Arr_StoreName(i) & vbCrLf & "货架号").DefaultCellStyle.Format = ""
                DGV.Columns(Arr_StoreName(i) & vbCrLf & "货架号").Width = 100
                DGV.Columns(Arr_StoreName(i) & vbCrLf & "货架号").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                DGV.Columns(Arr_StoreName(i) & vbCrLf & "货架号").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                DGV.Columns(Arr_StoreName(i) & vbCrLf & "库存数").DefaultCellStyle.Format = OC_format_Num
                DGV.Columns(Arr_StoreName(i) & vbCrLf & "库存数").Width = 100
                DGV.Columns(Arr_StoreName(i) & vbCrLf & "库存数").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DGV.Columns(Arr_StoreName(i) & vbCrLf & "库存数").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

            Next

            ' Runs after binding, because it reads the grid's column names to find the stock
            ' columns.
            Check_Qx()  '--权限控制

        Catch ex As Exception
            ' The error is shown, and the Finally block still closes the reader and restores the
            ' cursor.
            MsgBox("统计出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub

        Finally
            '清理资源

            If Not IsNothing(r) Then
                ' The reader stays open through the whole pivot loop and is closed only here,
                ' whatever the outcome.
                r.Close()
            End If
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try


    End Sub

    ''' <summary>
    ''' Hides a fixed list of columns and sends every per-store stock column to Set_DGV_YgQx as a
    ''' disable candidate, based on the user's permissions.
    ''' </summary>
    Private Sub Check_Qx()

        '--按权限，如决知设置为隐藏
        Dim Arr_QX_hidden_Col() As String = {"最后进货价"}
        Dim Arr_QX_disable_Col(-1) As String
        Dim v As Integer = -1
        Dim i As Integer
        For i = 0 To DGV.Columns.Count - 1
            ' The test is greater than 0, not greater than or equal to 0. Per-store stock columns
            ' always start with a store name and CRLF, so "库存数" is found at index 2 or later.
            If DGV.Columns(i).Name.IndexOf("库存数") > 0 Then
                v += 1
                ReDim Preserve Arr_QX_disable_Col(v)
                Arr_QX_disable_Col(v) = DGV.Columns(i).Name
            End If
        Next

        Set_DGV_YgQx(DGV, Arr_QX_hidden_Col, Arr_QX_disable_Col) '--按权限，如决知设置为隐藏/不可用

    End Sub

    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        ' Sorting is delegated to the table class, which holds the current DataTable.
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Function Get_Tab_Dgv_Name() As String
        ' For example, "FrmReport_Fdjgbjb.DGV", used as a key by the print dialog and the table
        ' class.
        Return Me.Name & "." & Me.DGV.Name
    End Function

    Private Sub btnlooksp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlooksp.Click
        Look_Doc()

    End Sub
    Private Sub Look_Doc()

        ' Double-clicking empty space or clicking the button without a selection reaches this
        ' check.
        If DGV.CurrentRow Is Nothing Then
            MsgBox("请先在表格中选中商品！", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim SP As New Class_SP
        ' Opens the product view for the current row's product number, read from the grid cell as
        ' text.
        SP.OPEN_window_SP_Look(DGV.Rows(DGV.CurrentRow.Index).Cells("商品编号").Value.ToString)

    End Sub

    Private Sub UC_find_windows_sp1_Resize(sender As Object, e As EventArgs) Handles UC_find_windows_sp1.Resize
        ' The panel grows or shrinks to the bottom edge of the find control, so the grid below it
        ' is never covered.
        Pan_find.Height = UC_find_windows_sp1.Height + UC_find_windows_sp1.Top
    End Sub

    Private Sub DGV_DoubleClick(sender As Object, e As EventArgs) Handles DGV.DoubleClick

        ' Double-clicking a row does the same as the view button.
        Look_Doc()

    End Sub
End Class
