' Builds and shows a stock report for products. Find_sp reads the filter from the search control
' and the warehouse, price and grouping combos. It then composes one SELECT over 新商品信息, optionally
' joined to per-warehouse totals from spyscmb, and hands the open reader to CLass_Dgv to fill Dt
' and the grid DGV. Check_Qx must run after each fill, and again after the grid settings dialog,
' so the permission rules are reapplied to the current columns. Under Option Compare Text, every
' string test against combo text such as "所有仓库" or "无" ignores case.
Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

Public Class frmreport_spkc
    ''' <summary>
    ''' Holds the table, reader, grid and sum settings between Find_sp and later header clicks, and
    ''' is reused across queries.
    ''' </summary>
    Private CLass_Dgv As New Class_SQLRD_DT_DGV  '定义Class
    ''' <summary>
    ''' Replaced with a new table on every query, so rows from an earlier run are never kept.
    ''' </summary>
    Private Dt As New DataTable

    Public Sub New()
        InitializeComponent()
        SetIcon(Me)

        ' When the check returns False, the constructor closes the form and stops here.
        If OC_Check_Ygqx("报表_商品库存查询", True, "") = False Then
            Me.Close()
            Exit Sub
        End If

    End Sub

    Private Sub my_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Fill_Uc_Find_windows_Sp(UC_find_windows_sp1)
        ' Called by hand once the search control is filled, so Pan_find is sized before any user
        ' resize.
        UC_find_windows_sp1_Resize(Me, Nothing)
        Fill_Ck(cmbck, "", True, True, True)
        ' Appended after the warehouse list and chosen as the default; Find_sp reads 新商品信息.数量
        ' directly for this entry instead of joining spyscmb.
        cmbck.Items.Add("仓库合计")
        cmbck.Text = "仓库合计"

        ' Each entry is a column name of 新商品信息 that Find_sp splices into the SQL as 单价 and
        ' multiplies by the quantity to get the amount.
        cmbdj.Items.Clear()
        cmbdj.Items.Add("成本单价")
        cmbdj.Items.Add("零售价")
        cmbdj.Items.Add("进货价")
        cmbdj.Items.Add("最后进货价")
        cmbdj.Text = "成本单价"

        ' "无" means no grouping; any other entry is a 新商品信息 column used for ORDER BY and as the
        ' subtotal column.
        cmbflhz.Items.Clear()
        cmbflhz.Items.Add("无")
        cmbflhz.Items.Add("类别")
        cmbflhz.Items.Add("品牌")
        cmbflhz.Items.Add("产地")
        cmbflhz.Items.Add("季节")
        cmbflhz.Items.Add("其它属性")
        cmbflhz.Text = "无"
    End Sub

    Private Sub UC_find_windows_sp1_Resize(sender As Object, e As System.EventArgs) Handles UC_find_windows_sp1.Resize
        ' Keeps the panel just tall enough to reach the bottom edge of the search control.
        Pan_find.Height = UC_find_windows_sp1.Top + UC_find_windows_sp1.Height
    End Sub

    Private Sub BtnPrn_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrn.Click
        Dim frm As New frmprndgv(DGV, Get_Tab_Dgv_Name, "商品库存查询", "")

        ' Skips showing the print form if it was disposed during construction.
        If frm Is Nothing OrElse frm.IsDisposed Then
            Exit Sub
        End If

        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub BtnFind_Click(sender As System.Object, e As System.EventArgs) Handles BtnFind.Click
        Find_sp()
    End Sub
    Sub Find_sp()
        Dim SUmColText As String = "类别"
        Dim SumHjCols() As String ''需要合计的列
        Dim SP_SqlStr As String '商品条件
        Dim F_zd_Str As String
        Dim SQLreader As OleDb.OleDbDataReader
        Dim i, j As Integer
        Dim CKNAME As String = cmbck.Text

        If CKNAME = "所有仓库" Then '所有仓库
            ' The counter starts at -1 so the first increment writes slot 0; with 3 warehouses the
            ' upper bound is 2, the array gets 2*2+1=5, i.e. 6 slots, filled as A_数量, A_金额, B_数量,
            ' B_金额, C_数量, C_金额.
            F_zd_Str = -1
            ReDim SumHjCols(SysVal_Ck_Info.GetUpperBound(0) * 2 + 1)
            For i = 0 To SysVal_Ck_Info.GetUpperBound(0)
                F_zd_Str = F_zd_Str + 1
                SumHjCols(F_zd_Str) = SysVal_Ck_Info(i).CkName & "_数量"
                F_zd_Str = F_zd_Str + 1
                SumHjCols(F_zd_Str) = SysVal_Ck_Info(i).CkName & "_金额"
            Next i
        Else
            ' Single-warehouse and total modes sum only the two fixed columns produced by the SQL.
            ReDim SumHjCols(1)
            SumHjCols(0) = "库存数量"
            SumHjCols(1) = "库存金额"
        End If

        SP_SqlStr = ""
        SQLreader = Nothing
        Cursor = Cursors.WaitCursor

        Try
            Dim Main_Sql_select As String = ""
            Dim SpyscmbSqlStr As String = "" '商品颜色尺码表条件

            ' The result is a condition fragment, or an empty string when nothing is filtered; it
            ' is wrapped in parentheses below so an appended AND cannot mix with ORs inside it.
            SP_SqlStr = UC_find_windows_sp1.Get_SQLstr("", cmbck.Text)

            Main_Sql_select = " select 新商品信息.商品编号,新商品信息.条形码,新商品信息.商品名称,新商品信息.季节,新商品信息.产地,新商品信息.品牌,新商品信息.其它属性,新商品信息.类别,新商品信息.单位 "
            ' The chosen price column is aliased 单价 so later code and the outer queries can refer
            ' to one fixed name.
            Main_Sql_select = Main_Sql_select & " ,新商品信息." & cmbdj.Text & " as 单价 "

            Select Case cmbck.Text
                Case "仓库合计"
                    '库存数量
                    Main_Sql_select = Main_Sql_select & ",新商品信息.数量 as 库存数量,新商品信息." & cmbdj.Text & " * 新商品信息.数量 as 库存金额 "
                    '
                    Main_Sql_select = Main_Sql_select & " from 新商品信息 "

                    If SP_SqlStr <> "" Then
                        Main_Sql_select = Main_Sql_select & " where  (" & SP_SqlStr & ")"
                    End If

                    '隐藏数量=0的商品
                    If chkHidezero.Checked = True Then
                        ' The hide-zero test joins with AND when a WHERE already exists, otherwise
                        ' it starts the WHERE itself.
                        If SP_SqlStr <> "" Then
                            Main_Sql_select = Main_Sql_select & " and "
                        Else
                            Main_Sql_select = Main_Sql_select & " where "
                        End If
                        Main_Sql_select = Main_Sql_select & " 新商品信息.数量<>0"
                    End If
                    Select Case cmbflhz.Text
                        Case "无"
                            Main_Sql_select = Main_Sql_select & " order by 新商品信息.类别,新商品信息.商品编号"
                        Case Else
                            Main_Sql_select = Main_Sql_select & " order by 新商品信息." & cmbflhz.Text & ",新商品信息.商品编号"
                    End Select
                Case "所有仓库"
                    '库存数量
                    Main_Sql_select = Main_Sql_select & ",新商品信息.数量 as 库存数量,新商品信息." & cmbdj.Text & " * 新商品信息.数量 as 库存金额 "
                    '
                    Main_Sql_select = Main_Sql_select & " from 新商品信息 "

                    If SP_SqlStr <> "" Then
                        Main_Sql_select = Main_Sql_select & " where  (" & SP_SqlStr & ")"
                    End If            '隐藏数量=0的商品
                    If chkHidezero.Checked = True Then
                        If SP_SqlStr <> "" Then
                            Main_Sql_select = Main_Sql_select & " and "
                        Else
                            Main_Sql_select = Main_Sql_select & " where "
                        End If
                        Main_Sql_select = Main_Sql_select & " 新商品信息.数量<>0"
                    End If

                    For i = 0 To SysVal_Ck_Info.GetUpperBound(0)
                        ' Single quotes in the warehouse name are doubled so the name stays one
                        ' SQL string literal.
                        SpyscmbSqlStr = "select 商品编号,sum(数量) as 数量  from spyscmb where 仓库='" & Replace(SysVal_Ck_Info(i).CkName, "'", "''") & "' group by 商品编号"

                        ' Each pass wraps the query so far as subquery sp and left-joins that
                        ' warehouse's totals. After n warehouses, n levels are nested, each adding
                        ' <name>_数量 and <name>_金额. Products with no rows in a warehouse stay in
                        ' the result with null figures there.
                        Main_Sql_select = "select sp.*,ck.数量 as " & SysVal_Ck_Info(i).CkName & "_数量,sp.单价 * ck.数量 as " & SysVal_Ck_Info(i).CkName & _
                          "_金额   from  (" & Main_Sql_select & ")  sp left join (" & SpyscmbSqlStr & ") ck on sp.商品编号=ck.商品编号"
                    Next i

                    ' Ordering is added once, at the outermost level, and must use the sp alias
                    ' because inner table names are not visible there.
                    Select Case cmbflhz.Text
                        Case "无"
                            Main_Sql_select = Main_Sql_select & " order by sp.类别,sp.商品编号"
                        Case Else
                            Main_Sql_select = Main_Sql_select & " order by sp." & cmbflhz.Text & ",sp.商品编号"
                    End Select

                Case Else
                    '库存数量
                    SpyscmbSqlStr = "select 商品编号,sum(数量) as 数量 from spyscmb where 仓库='" & Replace(cmbck.Text, "'", "''") & "' group by 商品编号"

                    ' Quantity comes from the joined warehouse totals, so a product with no rows
                    ' in that warehouse gets a null quantity and amount.
                    Main_Sql_select = Main_Sql_select & ",ck.数量 as 库存数量,新商品信息." & cmbdj.Text & " * ck.数量 as 库存金额 "

                    Main_Sql_select = Main_Sql_select & " from 新商品信息 left join (" & SpyscmbSqlStr & ") ck on 新商品信息.商品编号 = ck.商品编号"

                    If SP_SqlStr <> "" Then
                        Main_Sql_select = Main_Sql_select & " where  (" & SP_SqlStr & ")"
                    End If

                    '隐藏数量=0的商品
                    If chkHidezero.Checked = True Then
                        If SP_SqlStr <> "" Then
                            Main_Sql_select = Main_Sql_select & " and "
                        Else
                            Main_Sql_select = Main_Sql_select & " where "
                        End If
                        ' Tests the joined quantity; rows with a null ck.数量 also fail this
                        ' comparison and are dropped.
                        Main_Sql_select = Main_Sql_select & " ck.数量<>0"
                    End If

                    Select Case cmbflhz.Text
                        Case "无"
                            Main_Sql_select = Main_Sql_select & " order by 新商品信息.类别,新商品信息.商品编号"
                        Case Else
                            Main_Sql_select = Main_Sql_select & " order by 新商品信息." & cmbflhz.Text & ",新商品信息.商品编号"
                    End Select
            End Select

            ' The subtotal column follows the grouping choice and falls back to 类别, matching the
            ' default ordering.
            Select Case cmbflhz.Text
                Case "无"
                    SUmColText = "类别"
                Case Else
                    SUmColText = cmbflhz.Text
            End Select
            '
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            ' SQLreader comes back open from RunSql and is closed only in Finally, whether or not
            ' filling succeeds.
            CNmain.RunSql(Main_Sql_select, SQLreader)
            '
            Dt = New DataTable
            With CLass_Dgv
                .T_Dt = Dt
                .T_SQLreader = SQLreader
                .T_Dgv = DGV
                .T_Sumcol_Text = SUmColText
                .T_Sumcol_hjcols = SumHjCols
                .T_Add_NO = True
                .T_RowHeadersVisible = True
                .T_table_Name = Get_Tab_Dgv_Name()
                .OC_SQLreader_fill_DT()
                '加虚拟行
                If cmbflhz.Text <> "无" Then .OC_DT_Add_xjRow(True, Nothing, Nothing, "", "")
                .OC_DT_Add_SumRow({"商品编号"}, {""}, "", "")
                .OC_Dt_To_Dgv()
            End With

            ' ''Dgv应用列显示及列宽   设置格式    
            Select Case cmbck.Text
                ' Column names here must match the aliases built in the SQL loop, or the lookup by
                ' name fails and the Catch reports it.
                Case "所有仓库"
                    For j = 0 To SysVal_Ck_Info.GetUpperBound(0)
                        DGV.Columns(SysVal_Ck_Info(j).CkName & "_数量").DefaultCellStyle.Format = OC_format_Num
                        DGV.Columns(SysVal_Ck_Info(j).CkName & "_数量").Width = 100
                        '-----------设置右边和靠右----------
                        DGV.Columns(SysVal_Ck_Info(j).CkName & "_数量").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        DGV.Columns(SysVal_Ck_Info(j).CkName & "_数量").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        '----------------------------------------
                        DGV.Columns(SysVal_Ck_Info(j).CkName & "_金额").DefaultCellStyle.Format = LOA_Str_dj_xsd
                        DGV.Columns(SysVal_Ck_Info(j).CkName & "_金额").Width = 100
                        '-----------设置右边和靠右----------
                        DGV.Columns(SysVal_Ck_Info(j).CkName & "_金额").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        DGV.Columns(SysVal_Ck_Info(j).CkName & "_金额").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        '----------------------------------------
                    Next

            End Select
            If cmbflhz.Text <> "无" Then
                If chkkhao_sp_hide.Checked = True Then
                    ' Walks backwards because RemoveAt shifts later rows up. Removing every row
                    ' with a product code leaves only the subtotal and sum rows.
                    For i = (DGV.Rows.Count - 1) To 0 Step -1 '删除之后，会少一行
                        If DGV.Rows(i).Cells("商品编号").Value.ToString <> "" Then
                            DGV.Rows.RemoveAt(i)
                        End If
                    Next i
                End If
            End If
            '-----处理虚拟行---------
            For i = 0 To DGV.Rows.Count - 2
                If DGV.Rows(i).Cells("商品编号").Value.ToString = "" Then
                    DGV.Rows(i).DefaultCellStyle.BackColor = CLass_Dgv.XjRow_BackColor
                    DGV.Rows(i).DefaultCellStyle.Font = New Font("宋体", 9, FontStyle.Regular)
                End If
            Next
            ' Reapplied after every fill because the column set changes with the warehouse choice.
            Check_Qx()
        Catch ex As Exception
            ' Any failure in building, running or displaying is reported here; Finally still
            ' closes the reader, resets the cursor and closes the prompt.
            MsgBox("统计出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If IsNothing(SQLreader) = False Then
                SQLreader.Close()
            End If
            Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub
    ''' <summary>
    ''' Builds the price/amount and quantity column lists for the current warehouse mode and passes
    ''' them to Set_DGV_YgQx.
    ''' </summary>
    Private Sub Check_Qx()
        Dim ColName() As String = {"单价"}
        Dim NumColName() As String = {"库存数量"}
        Dim j As Integer
        Dim F_zd_Str As String

        Select Case cmbck.Text
            Case "所有仓库"

                F_zd_Str = -1
                ' With 3 warehouses, ColName gets slots 0 to 7 and NumColName gets slots 0 to 5.
                ' The loop writes NumColName at 0, 2 and 4 and ColName at 1, 3 and 5. The last two
                ' ColName slots then take 库存金额 and 单价, and NumColName(5) takes 库存数量.
                ReDim ColName(SysVal_Ck_Info.GetUpperBound(0) * 2 + 3)
                ReDim NumColName(SysVal_Ck_Info.GetUpperBound(0) * 2 + 1)

                For j = 0 To SysVal_Ck_Info.GetUpperBound(0)
                    F_zd_Str = F_zd_Str + 1
                    NumColName(F_zd_Str) = SysVal_Ck_Info(j).CkName & "_数量"
                    F_zd_Str = F_zd_Str + 1
                    ColName(F_zd_Str) = SysVal_Ck_Info(j).CkName & "_金额"
                Next
                ColName(ColName.GetUpperBound(0) - 1) = "库存金额"
                NumColName(NumColName.GetUpperBound(0)) = "库存数量"
                ColName(ColName.GetUpperBound(0)) = "单价"

            Case Else
                ' Outside 所有仓库, the grid has only the fixed 单价, 库存金额 and 库存数量 columns.
                ReDim ColName(1)
                ReDim NumColName(0)
                ColName(0) = "单价"
                ColName(1) = "库存金额"
                NumColName(0) = "库存数量"
        End Select

        Set_DGV_YgQx(DGV, ColName, NumColName)
    End Sub

    Private Sub DGV_ColumnHeaderMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        ' Sorting or other header handling is left to the helper that filled the grid.
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub Btnclose_Click(sender As System.Object, e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub BtnDgvSet_Click(sender As System.Object, e As System.EventArgs) Handles BtnDgvSet.Click
        Dim Menu_DGVSet As New frmDgvMenu(Me, DGV, Get_Tab_Dgv_Name, Nothing, Nothing) '表格设置
        ' The settings dialog opens at the mouse position, and the permission rules are reapplied
        ' once it closes, since column settings may have changed.
        Menu_DGVSet.Left = MousePosition.X
        Menu_DGVSet.Top = MousePosition.Y
        Menu_DGVSet.ShowDialog()
        Menu_DGVSet.Dispose()
        Check_Qx()
    End Sub
    Private Function Get_Tab_Dgv_Name() As String
        ' Form name and grid name joined by a dot; the print and settings dialogs receive this
        ' same key.
        Get_Tab_Dgv_Name = Me.Name & "." & DGV.Name
    End Function
    ''' <summary>
    ''' Double-clicking the grid opens the same product view as the button.
    ''' </summary>
    Private Sub btnlooksp_Click(sender As System.Object, e As System.EventArgs) Handles btnlooksp.Click, DGV.DoubleClick
        look_Doc()
    End Sub
    Private Sub look_Doc()
        If DGV.CurrentRow Is Nothing Then
            MsgBox("请先在表格中选中商品！", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim SP As New Class_SP
        ' Uses the current row's product code, which is an empty string on subtotal rows.
        SP.OPEN_window_SP_Look(DGV.Rows(DGV.CurrentRow.Index).Cells("商品编号").Value.ToString)
    End Sub

    Private Sub cmbflhz_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cmbflhz.SelectedValueChanged
        If cmbflhz.Text = "无" Then
            ' Hiding the product rows only matters with a grouping, and Find_sp ignores the box
            ' when "无" is chosen.
            chkkhao_sp_hide.Visible = False
        Else
            chkkhao_sp_hide.Visible = True
        End If

    End Sub

    Private Sub DGV_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.CellMouseClick
        ' RowIndex is -1 for header clicks, so those are skipped; single quotes are trimmed from
        ' the ends of the warehouse text.
        If chkDisp_Ys_Cm.Checked = True AndAlso e.RowIndex >= 0 Then
            Disp_Doc_YsCm(DGV.Rows(e.RowIndex).Cells("商品编号").Value.ToString, cmbck.Text.Trim("'"c))
        End If
    End Sub
End Class
