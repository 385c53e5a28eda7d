' Builds a purchase ranking report: for the chosen date range, warehouse and store, it sums
' quantity and amount from 库存动态表, grouped by whichever attribute option is checked, and shows the
' top N groups in DGV. Find_sp2 builds the SQL, loads the reader into Dt, numbers the rows, and
' hands Dt and DGV to CLass_Dgv to add a sum row and bind. Check_Qx then passes three column names
' to Set_DGV_YgQx. lookmx copies the filters and the selected row's key into frmreport_spcgmxb and
' runs its search. Option Compare Text makes the string comparisons below case-insensitive.
Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

Public Class frmreport_cgph
    ''' <summary>
    ''' Kept for the form's lifetime because header clicks (DGV_ColumnHeaderMouseClick) go to the
    ''' same instance that bound the last result.
    ''' </summary>
    Private CLass_Dgv As New Class_SQLRD_DT_DGV
    Private Dt As New DataTable

    Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        '=========验查用户权限
        If Not Mdl_相关函数_员工.OC_Check_Ygqx("报表_商品采购汇总表\明细表", True, "") Then
            Me.Close()
            Exit Sub
        End If

    End Sub

    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The default range is the current month, from its first moment to its end.
        DTPrq1.Value = Get_CurMonth_First_DateAndTime()
        DTPrq2.Value = Get_CurMonth_End_DateAndTime()
        ' The list includes an all-warehouses entry, whose text "所有仓库" Find_sp2 treats as no
        ' warehouse filter.
        Fill_Ck(cmbck, "", True, True, True) '全部仓库
        Call Fill_StoreName(cmbStoreName, True, True, True)


    End Sub

    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        ' The key Me.Name & "." & DGV.Name matches T_table_Name, and the header text shows both
        ' dates.
        Dim FrmPrndgv1 As New frmprndgv(DGV, Me.Name & "." & DGV.Name, "采购排行", "起始时间:" & DTPrq1.Text & vbCrLf & "终止时间:" & DTPrq2.Text)

        ' The print form may already be disposed once its constructor finishes, so it is shown
        ' only if it is still usable.
        If FrmPrndgv1 Is Nothing OrElse FrmPrndgv1.IsDisposed Then Exit Sub
        FrmPrndgv1.ShowDialog()
        FrmPrndgv1.Dispose()

    End Sub

    Private Sub BtnFind_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Find_sp2()
    End Sub

    Public Sub Find_sp2()
        ' Bz becomes both the select column and the group-by column. The checks run in order, so
        ' the last checked option wins. If none is checked, Bz stays empty, the SQL cannot run,
        ' and the error is shown by the Catch.
        Dim Bz$ = ""
        If optlb.Checked Then Bz = "类别"
        If optcd.Checked Then Bz = "产地"
        If optpp.Checked Then Bz = "品牌"
        If optqtsx.Checked Then Bz = "其它属性"
        If optys.Checked Then Bz = "颜色"
        If optcm.Checked Then Bz = "尺码"
        If optsp.Checked Then Bz = "商品编号"
        If optgys.Checked Then Bz = "单位名称"

        DGV.DataSource = Nothing

        ' Given to CLass_Dgv for the sum row built at OC_DT_Add_SumRow: the grouping column and
        ' the two summed columns.
        Dim Sumcol_Text$ = Bz
        Dim Sumcol_hjcols() As String = {"采购数量", "采购金额"}

        '=======本句代码作用是为了和选单打印功能兼容
        Dim rd As OleDb.OleDbDataReader = Nothing

        Dim MySqlstr As String = ""

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Try

            Prompt_Proc_Disp("软件正在处理，请稍等。。。")

            MySqlstr = ""
            Select Case Bz
                ' These four columns exist on 库存动态表 itself, so no join is needed. Every other
                ' attribute is taken from 新商品信息 through a left join on 商品编号.
                Case "商品编号", "单位名称", "颜色", "尺码" '颜色,尺码在库存动态表里面存储的是编号
                    ' With Nudnum at 10 and 类别 checked, this yields "select top 10
                    ' sp.类别,sum(dtb.数量) as 采购数量,...".
                    MySqlstr = "select top " & Nudnum.Value.ToString & " " & Bz & ",sum(dtb.数量) as 采购数量,sum(dtb.金额) as 采购金额 "
                    '====商品信息
                    MySqlstr = MySqlstr & " from  库存动态表 as dtb  "
                Case Else
                    MySqlstr = "select top " & Nudnum.Value.ToString & " sp." & Bz & ",sum(dtb.数量) as 采购数量,sum(dtb.金额) as 采购金额 "
                    '====商品信息
                    MySqlstr = MySqlstr & " from  库存动态表 as dtb left join 新商品信息 as sp on dtb.商品编号=sp.商品编号 "
            End Select
            '=====时间条件及业务
            MySqlstr = MySqlstr & " where dtb.[日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
            ' Only these two business types are counted as purchases.
            MySqlstr = MySqlstr & " and dtb.业务  in ('" & YwDj_Type.Jh_zsd & "','" & YwDj_Type.Jh_cjtzd & "')"

            ' Single quotes are doubled so that a name containing an apostrophe stays inside the
            ' SQL literal.
            If cmbck.Text <> "所有仓库" Then MySqlstr = MySqlstr & " and dtb.仓库='" & Replace(cmbck.Text, "'", "''") & "'"
            ' An empty store box or "所有门店" applies no store filter.
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then MySqlstr = MySqlstr & " and  dtb.门店名称 ='" & Replace(cmbStoreName.Text, "'", "''") & "'"
            ' "order by 2" sorts on the second select column, 采购数量, so TOP keeps the largest
            ' purchase quantities.
            MySqlstr = MySqlstr & " group by  " & Bz & " order by 2 desc" '多字段分组
            Select Case Bz
                Case "商品编号"
                    ' For products, the ranked subquery mx is joined back to product info to add
                    ' barcode, name, category and unit. It is sorted by quantity again so the
                    ' ranking order survives the join.
                    MySqlstr = "select sp.商品编号,sp.条形码, sp.商品名称,sp.类别,sp.单位,mx.采购数量,mx.采购金额 " & "  from (" & MySqlstr & ") as mx left join 新商品信息 as sp on mx.商品编号=sp.商品编号 order by mx.采购数量 desc"
                Case Else

            End Select

            If Not IsNothing(rd) Then rd.Close()
            CNmain.RunSql(MySqlstr, rd)
            Me.Dt = New DataTable
            ' Load reads the whole reader. The Finally block closes it whether or not loading
            ' succeeds.
            Dt.Load(rd)

            Dim I As Integer = 0 '行数计算
            '=======增加序号列
            Me.Dt.Columns.Add("序号", GetType(System.Int32)).SetOrdinal(0)

            For Each row As DataRow In Me.Dt.Rows
                I = I + 1
                row("序号") = I
            Next
            With Me.CLass_Dgv

                .T_Dt = Me.Dt
                .T_Dgv = Me.DGV
                .T_Sumcol_Text = Sumcol_Text
                .T_Sumcol_hjcols = Sumcol_hjcols
                .T_Add_NO = True '生成序号列
                .T_RowHeadersVisible = False
                .T_table_Name = Me.Name & "." & DGV.Name
                ' The sum row is added to Dt before binding, so it appears in the grid.
                .OC_DT_Add_SumRow(Nothing, Nothing, "", "")
                .OC_Dt_To_Dgv()
            End With
            ' Runs after binding because it works on the grid's columns.
            Me.Check_Qx()


        Catch ex As Exception
            ' Exit Sub still runs the Finally block, so the cursor is reset and the reader is
            ' closed.
            Prompt_Proc_Close()
            MsgBox("报表出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            If Not IsNothing(rd) Then rd.Close()

            Me.Cursor = System.Windows.Forms.Cursors.Default
            Prompt_Proc_Close()
        End Try

    End Sub

    Private Sub Check_Qx()
        Dim Qxmc(2) As String
        Qxmc(0) = "销售成本"
        Qxmc(1) = "销售毛利"
        Qxmc(2) = "毛利率"
        ' An upper bound of -1 gives a zero-length array.
        Dim MyDgvjb(-1) As String '无特殊级别，所以定义长度为0

        MyProg.Mdl_公共子程序.Set_DGV_YgQx(Me.DGV, Qxmc, MyDgvjb)

    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()

    End Sub

    Private Sub lookmx()
        Dim FrmFind As New frmreport_spcgmxb

        If FrmFind Is Nothing OrElse FrmFind.IsDisposed Then Exit Sub
        FrmFind.Show()
        ' Flags are set after Show and before the filter fields are filled.
        FrmFind.Find_SP_Window_FLag_SetAndRet = True
        ' Set true here; the category, color, size, supplier and product branches then set it
        ' false, while the origin, brand and other-attribute branches leave it true.
        FrmFind.UC_find_windows_sp1.Disp_State_Flag = True
        FrmFind.DTPrq1.Value = DTPrq1.Value
        FrmFind.DTPrq2.Value = DTPrq2.Value
        FrmFind.cmbck.Text = cmbck.Text
        FrmFind.cmbStoreName.Text = cmbStoreName.Text

        If optcd.Checked Then
            Dim cd$
            ' Nothing selected, or the last grid row selected, passes an empty key instead of
            ' reading a cell. The same rule is repeated in each branch below.
            If IsNothing(DGV.CurrentRow) OrElse DGV.CurrentRow.Index = DGV.Rows.Count - 1 Then
                cd = ""
            Else
                cd = DGV.CurrentRow.Cells("产地").Value.ToString
            End If


            FrmFind.UC_find_windows_sp1.cmbcd.Text = cd
        End If

        If optpp.Checked Then
            Dim pp$
            If IsNothing(DGV.CurrentRow) OrElse DGV.CurrentRow.Index = DGV.Rows.Count - 1 Then
                pp = ""
            Else
                pp = DGV.CurrentRow.Cells("品牌").Value.ToString
            End If

            FrmFind.UC_find_windows_sp1.cmbpp.Text = pp
        End If

        If optlb.Checked Then
            Dim lb$
            If IsNothing(DGV.CurrentRow) OrElse DGV.CurrentRow.Index = DGV.Rows.Count - 1 Then
                lb = ""
            Else
                lb = DGV.CurrentRow.Cells("类别").Value.ToString
            End If


            FrmFind.UC_find_windows_sp1.CmbLb.Text = lb
            FrmFind.UC_find_windows_sp1.Disp_State_Flag = False
        End If

        If optqtsx.Checked Then
            Dim qtsx$
            If IsNothing(DGV.CurrentRow) OrElse DGV.CurrentRow.Index = DGV.Rows.Count - 1 Then
                qtsx = ""
            Else
                qtsx = DGV.CurrentRow.Cells("其它属性").Value.ToString
            End If


            FrmFind.UC_find_windows_sp1.cmbqtsx.Text = qtsx
        End If

        If optys.Checked Then
            Dim ys$
            If IsNothing(DGV.CurrentRow) OrElse DGV.CurrentRow.Index = DGV.Rows.Count - 1 Then
                ys = ""
            Else
                ys = DGV.CurrentRow.Cells("颜色").Value.ToString
            End If

            FrmFind.UC_find_windows_sp1.Cmbys.Text = ys
            FrmFind.UC_find_windows_sp1.Disp_State_Flag = False
        End If
        If optcm.Checked Then
            Dim cm$
            If IsNothing(DGV.CurrentRow) OrElse DGV.CurrentRow.Index = DGV.Rows.Count - 1 Then
                cm = ""
            Else
                cm = DGV.CurrentRow.Cells("尺码").Value.ToString
            End If


            FrmFind.UC_find_windows_sp1.cmbcm.Text = cm
            FrmFind.UC_find_windows_sp1.Disp_State_Flag = False
        End If

        If optgys.Checked Then
            Dim resultKey$
            If IsNothing(DGV.CurrentRow) OrElse DGV.CurrentRow.Index = DGV.Rows.Count - 1 Then
                resultKey = ""
            Else
                resultKey = DGV.CurrentRow.Cells("单位名称").Value.ToString
            End If

            ' The supplier goes to a separate control through SetMc rather than to a combo's text.
            FrmFind.Uc_Gys1.SetMc(resultKey)
            FrmFind.UC_find_windows_sp1.Disp_State_Flag = False
        End If

        ' Per the comment, the product number must be assigned after the other fields.
        If optsp.Checked Then '要最后赋值
            Dim spbh$
            If IsNothing(DGV.CurrentRow) OrElse DGV.CurrentRow.Index = DGV.Rows.Count - 1 Then
                spbh = ""
            Else
                spbh = DGV.CurrentRow.Cells("商品编号").Value.ToString
            End If

            FrmFind.UC_find_windows_sp1.Txtspbh.Text = spbh
            FrmFind.UC_find_windows_sp1.Disp_State_Flag = False
        End If

        ' Runs the detail search with all copied filters.
        FrmFind.Find_sp()
    End Sub

    Private Sub btnlook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnlookmx.Click
        Call lookmx()
    End Sub
    Private Sub DGV_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        Call lookmx()
    End Sub

    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        ' Sorting on a header click is delegated to CLass_Dgv, using the clicked column index.
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub optlb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optsp.CheckedChanged, optpp.CheckedChanged, optlb.CheckedChanged, optqtsx.CheckedChanged, optys.CheckedChanged, optcd.CheckedChanged, optgys.CheckedChanged, optcm.CheckedChanged
        ' Skips the query while the form is not yet visible, so Checked values set during
        ' construction or load do not start a query.
        If Not Me.Visible Then Exit Sub
        ' CheckedChanged fires for both the button that is cleared and the one that is set, so
        ' re-querying only for the checked sender gives one query per switch.
        If DirectCast(sender, RadioButton).Checked Then
            Call Find_sp2()
        End If
    End Sub
End Class
