' Builds a stock summary report per product over a date range, optionally limited to one
' warehouse, one supplier and extra product filters. Find_sp composes a nested SQL query with
' three parts: opening balance, inbound and outbound. It runs the query and loads the rows into
' Dt, then adds row numbers, closing balances and a totals row through CLass_Dgv.
' Find_SP_Window_FLag, read and written through Find_SP_Window_FLag_SetAndRet, decides whether the
' product filter control is shown and whether its conditions are applied. The detail button opens
' frmreport_spkcmxb with this form's criteria copied over.
Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx
Imports WindowsApplication1.MyVal

Public Class frmreport_spkchzb

    ''' <summary>
    ''' Grid helper that receives Dt and the grid in Find_sp; column-header clicks are also routed
    ''' to it.
    ''' </summary>
    Private CLass_Dgv As New Class_SQLRD_DT_DGV
    Private Dt As New DataTable
    Private Find_SP_Window_FLag As Boolean = False
#Region "Form"

    Public Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Mdl_公共子程序.SetIcon(Me)

        ' If the permission check fails, the form closes from its constructor and the Return skips
        ' any further setup.
        If Mdl_相关函数_员工.OC_Check_Ygqx("报表_商品库存汇总表\明细表", True, "") = False Then
            Me.Close()
            Return
        End If

    End Sub

    Private Sub me_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Going through the property setter applies the panel layout for the current flag value
        ' once the form is visible.
        Find_SP_Window_FLag_SetAndRet = Find_SP_Window_FLag
    End Sub

    Private Sub btnfind_sp_Click(sender As System.Object, e As System.EventArgs) Handles btnfind_sp.Click
        ' Each click flips the flag, and the setter redraws the filter area.
        Find_SP_Window_FLag_SetAndRet = Not (Find_SP_Window_FLag)
    End Sub

    Public Property Find_SP_Window_FLag_SetAndRet() As Boolean
        Get
            Return Find_SP_Window_FLag
        End Get
        Set(ByVal value As Boolean)
            Find_SP_Window_FLag = value
            ' Every assignment, including one from another form, re-runs the layout so the button
            ' text, filter visibility and panel height stay in step with the flag.
            Find_SP_Windows_Disp()
        End Set
    End Property

    Private Sub UC_find_windows_sp1_Resize(sender As System.Object, e As System.EventArgs) Handles UC_find_windows_sp1.Resize
        ' While the filter control is shown, the panel grows or shrinks with it so the control's
        ' bottom edge stays inside the panel.
        If Find_SP_Window_FLag Then Pan_find.Height = UC_find_windows_sp1.Height + UC_find_windows_sp1.Top
    End Sub

    Private Sub Find_SP_Windows_Disp()
        If Find_SP_Window_FLag = False Then
            btnfind_sp.Text = "增加商品筛选条件▼"
            UC_find_windows_sp1.Visible = False
            ' When hidden, the panel collapses to the height of pandj, leaving only that area
            ' visible.
            Pan_find.Height = pandj.Height
        Else
            btnfind_sp.Text = "隐藏商品筛选条件▲"
            UC_find_windows_sp1.Visible = True
            Pan_find.Height = UC_find_windows_sp1.Top + UC_find_windows_sp1.Height
        End If
    End Sub

    Private Sub my_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load


        ' The default period is the whole current month.
        DTPrq1.Value = Mdl_公共子程序.Get_CurMonth_First_DateAndTime
        DTPrq2.Value = Mdl_公共子程序.Get_CurMonth_End_DateAndTime

        Fill_Ck(cmbck, YwDj_Type.Bs_zsd, True, True, True)

        Uc_Gys1.Fill_Val(False, BtnFind)
        Fill_Uc_Find_windows_Sp(UC_find_windows_sp1)
    End Sub

    Private Sub BtnPrn_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrn.Click

        ' The print header is the title plus two lines, start and end time, separated by CR LF.
        Dim Fmy As New frmprndgv(DGV, Get_Tab_Dgv_Name, "商品库存汇总表", "起始时间:" & DTPrq1.Text & Chr(13) & Chr(10) &
                                 "终止时间:" & DTPrq2.Text)
        If Fmy Is Nothing OrElse Fmy.IsDisposed = True Then Exit Sub
        Fmy.ShowDialog()
        Fmy.Dispose()
    End Sub

    Private Sub BtnFind_Click(sender As System.Object, e As System.EventArgs) Handles BtnFind.Click
        Find_sp()
    End Sub

    Private Sub btnchart_Click(sender As System.Object, e As System.EventArgs) Handles btnchart.Click
        Dim CS As String() = {"上期结存数量", "上期结存金额", "本期入库数量", "本期入库金额", "本期出库数量", "本期出库金额", "本期结存数量", "本期结存金额"}
        ' Charts eight quantity and amount columns against product name; the last argument is one
        ' less than the grid's row count.
        Chart_Disp(DGV, LBmain.Text, "商品名称", CS, DGV.Rows.Count - 1)
    End Sub

    Public Sub Find_sp()
        Dim SumCol_Text As String = "商品编号" ' 汇总总数列文本(用于排除在相向汇总求和列外)
        Dim Sumcol_hjcols As String() = {"上期结存数量", "上期结存金额", "本期入库数量", "本期入库金额", "本期出库数量", "本期出库金额", "本期结存数量", "本期结存金额"}  '填充需要合计的列

        Dim str As String = ""
        Dim sp_sql As String = ""
        Dim sql As String = ""
        Dim Dr As OleDb.OleDbDataReader = Nothing
        Cursor = Cursors.WaitCursor
        Try
            ' jzDate is the month-end closing stamp that Get_Jz_Date finds for the start date; the
            ' three branches below pick how the opening balance is derived from it.
            Dim jzDate As Date = Get_Jz_Date(DTPrq1.Value)
            ' Product filter conditions are applied only while the filter control is shown.
            If Find_SP_Window_FLag = True Then
                str = UC_find_windows_sp1.Get_SQLstr("", cmbck.Text)
            End If

            Dim jz_sql As String = ""
            ' The closing stamp falls exactly one second before the period start, so the stored
            ' closing balance is itself the opening balance and no movements need adding.
            If jzDate = DTPrq1.Value.AddSeconds(-1) Then
                ' Across all warehouses, the per-warehouse closing rows are summed per product;
                ' for one warehouse, that warehouse's row is used directly.
                If cmbck.Text = "所有仓库" Then
                    jz_sql = "select 商品编号,sum(结余数量) as 结余数量,sum(结余金额) as 结余金额 " &
                        "from 结帐表_商品 where 结帐日期=###" & jzDate.ToString(OC_format_DateTime) & "### group by 商品编号"
                Else
                    jz_sql = "select 商品编号,结余数量,结余金额 from 结帐表_商品 where 结帐日期=###" & jzDate.ToString(OC_format_DateTime) & "### and 仓库='" & Replace(cmbck.Text, "'", "''") & "'"
                End If

                sp_sql = "select 新商品信息.商品编号, 新商品信息.条形码,新商品信息.商品名称,新商品信息.产地,新商品信息.类别,新商品信息.单位,jzb.结余数量 as 上期结存数量,jzb.结余金额 as 上期结存金额 " & _
                      " from 新商品信息 left join (" & jz_sql & ") jzb on 新商品信息.商品编号=jzb.商品编号"
                If str <> "" Then
                    sp_sql &= " where (" & str & ")"
                End If
            ElseIf jzDate <> OC_Min_Date Then

                If cmbck.Text = "所有仓库" Then
                    jz_sql = "select 商品编号,sum(结余数量) as 结余数量,sum(结余金额) as 结余金额  "
                    jz_sql &= " from 结帐表_商品 "
                    jz_sql &= " where 结帐日期=###" & jzDate.ToString(OC_format_DateTime) & "###  group by 商品编号"
                Else
                    jz_sql = "select 商品编号, 结余数量, 结余金额  "
                    jz_sql &= " from 结帐表_商品 "
                    jz_sql &= " where 结帐日期=###" & jzDate.ToString(OC_format_DateTime) & "###  and 仓库='" & Replace(cmbck.Text, "'", "''") & "'"
                End If


                Dim dtb_sql As String = "select 商品编号,sum(数量) as 动态数量,sum(成本金额) as 动态成本金额  "
                dtb_sql &= " from 库存动态表 "
                dtb_sql &= " where 日期 > ###" & jzDate.ToString(OC_format_DateTime) & "### and 日期< ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "###"
                If cmbck.Text <> "所有仓库" Then
                    dtb_sql &= " and 仓库='" & Replace(cmbck.Text, "'", "''") & "'"
                End If
                dtb_sql &= " group by 商品编号 "

                sp_sql = "select 新商品信息.商品编号, 新商品信息.条形码,新商品信息.商品名称,新商品信息.类别,新商品信息.单位,jzb.结余数量 as 上期结存数量,jzb.结余金额 as 上期结存金额 "
                sp_sql &= " from 新商品信息 left join (" & jz_sql & ") jzb on 新商品信息.商品编号=jzb.商品编号"
                If str <> "" Then
                    sp_sql &= " where (" & str & ")"
                End If

                ' Closing rows and gap movements are stacked with UNION ALL and summed per
                ' product. For example, closing quantity 100 plus gap movements −20 and +5 gives
                ' an opening quantity of 85.
                sp_sql = "select sp.商品编号, sp.条形码,sp.商品名称,sp.类别,sp.单位,qc.上期结存数量,qc.上期结存金额  from (" & sp_sql & ") as sp left join (select 商品编号,sum(数量) as 上期结存数量,sum(金额) as 上期结存金额 from (select 商品编号,结余数量 as 数量,结余金额 as 金额 from (" & jz_sql & ") as jzb union all select 商品编号,动态数量,动态成本金额 from (" & dtb_sql &
                    ") as dtb) as u group by 商品编号) as qc on sp.商品编号=qc.商品编号"
            Else

                Dim dtb_sql As String = "select 商品编号,sum(数量) as 动态数量,sum(成本金额) as 动态成本金额  "
                dtb_sql &= " from 库存动态表 "
                dtb_sql &= " where  日期< ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "###"
                If cmbck.Text <> "所有仓库" Then
                    dtb_sql &= " and 仓库='" & Replace(cmbck.Text, "'", "''") & "'"
                End If
                dtb_sql &= " group by 商品编号 "

                sp_sql = "select 新商品信息.商品编号, 新商品信息.条形码,新商品信息.商品名称,新商品信息.类别,新商品信息.单位,dtb.动态数量 as 上期结存数量,dtb.动态成本金额 as 上期结存金额 "
                sp_sql &= " from 新商品信息 left join (" & dtb_sql & ") dtb on 新商品信息.商品编号=dtb.商品编号"
                If str <> "" Then
                    sp_sql = sp_sql & " where (" & str & ")"
                End If
            End If

            ''取出本期入库数量
            jz_sql = "select 库存动态表.商品编号,sum(库存动态表.数量) as 本期入库数量,sum(库存动态表.成本金额) as 本期入库金额 "
            jz_sql &= "  from 库存动态表 "
            ' The join to 新商品信息 is added only when filter conditions exist, because those
            ' conditions refer to product columns.
            If str <> "" Then
                jz_sql &= " left join 新商品信息 on 库存动态表.商品编号=新商品信息.商品编号"
            End If
            jz_sql &= " where 日期 >= ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and 日期 <= ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
            jz_sql &= " and 库存动态表.数量>=0"
            If str <> "" Then
                jz_sql &= " and  " & str
            End If
            If cmbck.Text <> "所有仓库" Then
                jz_sql &= " and 库存动态表.仓库='" & Replace(cmbck.Text, "'", "''") & "'"
            End If
            jz_sql &= " group by 库存动态表.商品编号"

            sql = "select sp.*, 本期入库数量,本期入库金额 from   (" & sp_sql & ") as sp left join  (" & jz_sql & ") as dtb   on sp.商品编号=dtb.商品编号"


            ''取出本期出库数量
            jz_sql = "select 库存动态表.商品编号,sum(库存动态表.数量*-1) as 本期出库数量,sum(库存动态表.成本金额*-1) as 本期出库金额 "
            jz_sql &= "  from 库存动态表 "
            If str <> "" Then
                jz_sql &= " left join 新商品信息 on 库存动态表.商品编号=新商品信息.商品编号"
            End If
            jz_sql &= " where 日期 >= ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and 日期 <= ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
            jz_sql &= " and 库存动态表.数量<0"
            If str <> "" Then
                sp_sql &= " and  " & str
            End If
            If cmbck.Text <> "所有仓库" Then
                jz_sql &= " and 库存动态表.仓库='" & Replace(cmbck.Text, "'", "''") & "'"
            End If
            jz_sql &= " group by 库存动态表.商品编号"

            ' This narrows the column list to the fixed report columns, which drops 产地 in the
            ' branch that selects it.
            sql = "select sp.商品编号, sp.条形码,sp.商品名称,sp.类别,sp.单位,上期结存数量,上期结存金额,本期入库数量,本期入库金额,本期出库数量,本期出库金额  from (" & sql & ") as sp left join (" &
             jz_sql & ") as dtb on sp.商品编号=dtb.商品编号"

            ' A supplier choice keeps only products with a row for that supplier in wj进货单价,
            ' because the WHERE filters on the joined table.
            If Uc_Gys1.GetBh <> "" Then
                sql = "select sp.商品编号, sp.条形码,sp.商品名称,sp.类别,sp.单位,sp.上期结存数量,sp.上期结存金额,sp.本期入库数量,sp.本期入库金额,sp.本期出库数量,sp.本期出库金额 from (" & sql & ") as sp left join wj进货单价 as jhdj on sp.商品编号=jhdj.商品编号 where jhdj.供应商编号='" & Replace(Uc_Gys1.GetBh, "'", "''") & "'"
            End If

            Mdl_prompt.Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(sql, Dr)

            Dt = New DataTable
            Dt.Load(Dr)

            ' The row number is moved to the first column. The two closing-balance columns are
            ' filled in locally rather than by SQL.
            Dt.Columns.Add("序号", GetType(Integer)).SetOrdinal(0)
            Dt.Columns.Add("本期结存数量", GetType(Decimal))
            Dt.Columns.Add("本期结存金额", GetType(Decimal))
            For ii = 0 To Dt.Rows.Count - 1
                Dt.Rows(ii).Item("序号") = ii + 1
                ' Closing = opening + inbound − outbound, with each field passed through
                ' OC_DbFiledVal_Ret_DecimalVal first. For example, 10 + 5 − 3 gives 12.
                Dt.Rows(ii).Item("本期结存数量") = OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(ii).Item("上期结存数量")) + OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(ii).Item("本期入库数量")) - OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(ii).Item("本期出库数量"))
                Dt.Rows(ii).Item("本期结存金额") = OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(ii).Item("上期结存金额")) + OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(ii).Item("本期入库金额")) - OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(ii).Item("本期出库金额"))
            Next

            CLass_Dgv.T_Dt = Dt                                  '设置DataTable
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = SumCol_Text                '设置汇总总数列文本(用于排除在相向汇总求和列外)
            CLass_Dgv.T_Sumcol_hjcols = Sumcol_hjcols            '填充需要合计的列

            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name
            ' Appends the totals row for the columns in Sumcol_hjcols, leaving out the 商品编号
            ' column.
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            ' The closing amount on the last row (the totals row) is recomputed from that row's
            ' opening, inbound and outbound amounts.
            Dt.Rows(Dt.Rows.Count - 1).Item("本期结存金额") = OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(Dt.Rows.Count - 1).Item("上期结存金额")) + OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(Dt.Rows.Count - 1).Item("本期入库金额")) - OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(Dt.Rows.Count - 1).Item("本期出库金额"))

            CLass_Dgv.OC_Dt_To_Dgv()
            Check_Qx()
        Catch ex As Exception
            '----捕获可能的错误'
            MsgBox("统计出错！" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' The reader is closed, the cursor reset and the progress prompt dismissed whether the
            ' query succeeded or failed.
            If Not IsNothing(Dr) Then Dr.Close()
            Cursor = Cursors.Default
            Mdl_prompt.Prompt_Proc_Close()
        End Try
    End Sub

    Private Sub Check_Qx()

    End Sub

#End Region

#Region "列表"

    Private Sub DGV_ColumnHeaderMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        ' Header clicks go to the grid helper, which holds the loaded table.
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub Btnclose_Click(sender As System.Object, e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub BtnDgvSet_Click(sender As System.Object, e As System.EventArgs) Handles BtnDgvSet.Click
        ' The grid-settings menu opens at the mouse position and is keyed by the same form.grid
        ' name used for printing.
        Dim Fdgvmy As New frmDgvMenu(Me, DGV, Get_Tab_Dgv_Name, Nothing, Nothing)

        Fdgvmy.Left = MousePosition.X
        Fdgvmy.Top = MousePosition.Y

        Fdgvmy.ShowDialog()
        Fdgvmy.Dispose()

        Check_Qx()
    End Sub

    Private Function Get_Tab_Dgv_Name() As String
        ' The key has the form "<form name>.<grid name>", shared by printing, grid settings and
        ' the grid helper.
        Return Me.Name & "." & DGV.Name
    End Function

    Private Sub btnlookmx_Click(sender As System.Object, e As System.EventArgs) Handles btnlookmx.Click
        Dim sp_BH As String = ""
        If IsNothing(DGV.CurrentRow) Then
            MsgBox("请先在表格中选择一行！")
            Exit Sub
        Else
            sp_BH = DGV.CurrentRow.Cells("商品编号").Value.ToString
        End If
        Dim FMX As New frmreport_spkcmxb
        If FMX Is Nothing OrElse FMX.IsDisposed = True Then Exit Sub

        ' The detail form is shown before its fields are set, so its Load event has already run
        ' and the copied values are not overwritten by its defaults.
        FMX.Show()

        FMX.DTPrq1.Value = DTPrq1.Value
        FMX.DTPrq2.Value = DTPrq2.Value
        FMX.cmbck.Text = cmbck.Text
        FMX.Uc_Gys1.SetBh(Uc_Gys1.GetBh)

        Copy_UC_find_windows_sp(UC_find_windows_sp1, FMX.UC_find_windows_sp1)

        ' The detail form starts with this form's filter visibility; selecting a real product
        ' below forces the filter on with that product number.
        FMX.Find_SP_Window_FLag_SetAndRet = Find_SP_Window_FLag_SetAndRet
        ' The last grid row is the totals row, whose 商品编号 holds 合计.
        If sp_BH <> "" AndAlso DGV.CurrentRow.Index <> DGV.Rows.Count - 1 Then
            FMX.UC_find_windows_sp1.Txtspbh.Text = sp_BH
            FMX.Find_SP_Window_FLag_SetAndRet = True
        End If
        ' Panyscm on the detail form's filter control is always made visible before the query
        ' runs.
        FMX.UC_find_windows_sp1.Panyscm.Visible = True
        FMX.Find_sp()
    End Sub

    Private Sub DGV_DoubleClick(sender As Object, e As System.EventArgs) Handles DGV.DoubleClick
        btnlookmx_Click(DGV, e)
    End Sub
    Private Sub btnlooksp_Click(sender As System.Object, e As System.EventArgs) Handles btnlooksp.Click
        look_Doc()
    End Sub
    Private Sub look_Doc()
        If DGV.CurrentRow Is Nothing Then
            MsgBox("请先在表格中选中商品！", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim csp As New Class_SP
        ' Opens the product view for the current row's 商品编号. On the totals row, that cell holds
        ' 合计.
        csp.OPEN_window_SP_Look(DGV.Rows(DGV.CurrentRow.Index).Cells("商品编号").Value.ToString)
    End Sub

    Private Sub DGV_MouseUp(sender As Object, e As MouseEventArgs) Handles DGV.MouseUp
        '捕捉鼠标右键
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            ' On a right-click, the grid's context handling is passed the screen mouse position.
            proc_dgv_mouse_right(sender, e, MousePosition, "")
        End If
    End Sub

#End Region

End Class
