' Shows a product purchase summary report: for a date range it totals purchase quantity and amount
' per product code from 库存动态表, adds product details from 新商品信息, and shows the rows with a totals
' row in DGV. Find_SP_Window_FLag ties three things together: the toggle button, the layout of the
' product filter panel, and whether that panel's filters go into the query. Find_sp builds the SQL
' and passes the reader to CLass_Dgv, which fills the table and binds the grid. lookmx opens the
' detail form, copies the current filters to it and runs its query.
Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

Public Class frmreport_spcghzb
    ''' <summary>
    ''' One instance serves every query, so the column-header sorting in DGV_ColumnHeaderMouseClick
    ''' works on whatever the last Find_sp loaded.
    ''' </summary>
    Dim CLass_Dgv As New Class_SQLRD_DT_DGV
    Dim Dt As New DataTable
    ''' <summary>
    ''' Only set through Find_SP_Window_FLag_SetAndRet, so the panel layout stays in step with the
    ''' flag. When it is False, color, size and panel filters are left out of Find_sp.
    ''' </summary>
    Dim Find_SP_Window_FLag As Boolean = False
    Sub New()
        Me.InitializeComponent()

        Call SetIcon(Me)
        ' If the permission check fails, Close is called at once, and no further setup runs in the
        ' constructor.
        If OC_Check_Ygqx("报表_商品采购汇总表\明细表", True, "") = False Then
            Me.Close()
            Exit Sub
        End If

    End Sub

    Private Sub me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Passes the flag's current value through the property so the button text and panel height
        ' are set before the first use.
        Me.Find_SP_Window_FLag_SetAndRet = Find_SP_Window_FLag
    End Sub

    Private Sub btnfind_sp_Click(sender As Object, e As EventArgs) Handles btnfind_sp.Click
        Me.Find_SP_Window_FLag_SetAndRet = Not Find_SP_Window_FLag
    End Sub

    ''' <summary>
    ''' Setting this value redraws the filter panel at once. Writing the field directly would leave
    ''' the layout stale.
    ''' </summary>
    Public Property Find_SP_Window_FLag_SetAndRet() As Boolean
        Get
            Return Find_SP_Window_FLag
        End Get
        Set(value As Boolean)
            Find_SP_Window_FLag = value
            Call Find_SP_Windows_Disp()

        End Set
    End Property

    Private Sub UC_find_windows_sp1_Resize(sender As Object, e As EventArgs) Handles UC_find_windows_sp1.Resize
        ' Keeps Pan_find tall enough to show the whole filter control when that control changes
        ' size while it is shown.
        If Find_SP_Window_FLag Then Pan_find.Height = Me.UC_find_windows_sp1.Height + Me.UC_find_windows_sp1.Top

    End Sub

    Private Sub Find_SP_Windows_Disp()
        If Find_SP_Window_FLag = False Then
            btnfind_sp.Text = "增加商品筛选条件▼"
            Me.UC_find_windows_sp1.Visible = False
            ' When collapsed, the panel keeps only the height of Pandj, which hides the filter
            ' control.
            Pan_find.Height = Pandj.Height
        Else
            btnfind_sp.Text = "隐藏商品筛选条件▲"
            Me.UC_find_windows_sp1.Visible = True
            Pan_find.Height = Me.UC_find_windows_sp1.Top + Me.UC_find_windows_sp1.Height
        End If
    End Sub

    Private Sub my_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The default range runs from the first to the last moment of the current month.
        DTPrq1.Value = Get_CurMonth_First_DateAndTime()
        DTPrq2.Value = Get_CurMonth_End_DateAndTime()
        Uc_Gys1.Fill_Val(False, Me.DTPrq1)
        Call Fill_Uc_Find_windows_Sp(Me.UC_find_windows_sp1)
        Me.UC_find_windows_sp1.Panyscm.Visible = True

        Call Fill_Ck(Me.cmbck, "", True, True, True)

        Call Fill_StoreName(Me.cmbStoreName, True, True, True)
    End Sub

    Private Sub BtnPrn_Click(sender As Object, e As EventArgs) Handles BtnPrn.Click
        Dim F As New frmprndgv(DGV, Me.Name & "." & DGV.Name, "商品采购汇总表", "起始时间:" & DTPrq1.Text & vbCrLf & "终止时间:" & DTPrq2.Text)
        If F Is Nothing OrElse F.IsDisposed = True Then
            Exit Sub
        End If
        F.ShowDialog()
        F.Dispose()
    End Sub


    Private Sub BtnFind_Click_1(sender As Object, e As EventArgs) Handles BtnFind.Click
        Call Find_sp()
    End Sub
    Sub Find_sp()
        DGV.DataSource = Nothing
        Dim Reader As OleDb.OleDbDataReader = Nothing
        ' These two columns are summed into the totals row, and 商品编号 is the column that holds its
        ' label.
        Dim Sumcol_hjcols() As String = {"采购数量", "采购金额"}
        Dim Sumcol_Text As String = "商品编号"
        Cursor = Cursors.WaitCursor
        Try
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")

            Dim str_sql As String
            str_sql = "select 商品编号,sum(数量) as 采购数量,sum(金额) as 采购金额 "
            str_sql = str_sql & " from  库存动态表  "
            ' Both ends of the range are included, and the dates are written as text in
            ' OC_format_DateTime.
            str_sql = str_sql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"

            If Uc_Gys1.GetBh <> "" Then
                ' Single quotes are doubled so the value stays inside the SQL string literal. The
                ' same is done for every text filter below.
                str_sql = str_sql & " and  单位编号 ='" & Replace(Uc_Gys1.GetBh, "'", "''") & "'"
            End If
            ' Only movements of these two business types count as purchases.
            str_sql = str_sql & " and 业务 in ('" & YwDj_Type.Jh_zsd & "','" & YwDj_Type.Jh_cjtzd & "')"

            If cmbck.Text <> "所有仓库" Then
                str_sql = str_sql & " and 仓库='" & Replace(cmbck.Text, "'", "''") & "'"
            End If

            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.Cmbys.Text <> "" Then
                str_sql = str_sql & " and 颜色='" & Replace(UC_find_windows_sp1.Cmbys.Text, "'", "''") & "'"
            End If

            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.cmbcm.Text <> "" Then
                str_sql = str_sql & " and 尺码='" & Replace(UC_find_windows_sp1.cmbcm.Text, "'", "''") & "'"
            End If

            ' A blank store box and "所有门店" both mean no store filter.
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then
                str_sql = str_sql & " and  门店名称 ='" & Replace(cmbStoreName.Text, "'", "''") & "'"
            End If

            str_sql = str_sql & " group by 商品编号"

            Dim ys = UC_find_windows_sp1.Cmbys.Text
            ' Rows are grouped only by product code, so color and size come out as constant
            ' columns. For example, with size "L" and the panel shown, every row reads "L";
            ' otherwise every row reads "所有".
            If ys = "" Or Not Find_SP_Window_FLag Then ys = "所有"
            Dim cm = UC_find_windows_sp1.cmbcm.Text
            If cm = "" Or Not Find_SP_Window_FLag Then cm = "所有"
            Dim str As String = "select [新商品信息].[商品编号],[新商品信息].[条形码],[新商品信息].[商品名称] ,'" & Replace(ys, "'", "''") & "' as 颜色 ,'" & Replace(cm, "'", "''") & "' as 尺码  ,[新商品信息].[类别],[新商品信息].[单位],mx.采购数量,mx.采购金额 "
            ' With the left join, totals for a code that has no row in 新商品信息 are still listed,
            ' with empty product details.
            str = str & " from  (" & str_sql & ") mx left join 新商品信息  on mx.商品编号=新商品信息.商品编号"


            Dim sWhere_sp As String = ""
            If Find_SP_Window_FLag = True Then
                ' This condition from the filter control applies to the joined result, not to the
                ' grouped movements.
                sWhere_sp = UC_find_windows_sp1.Get_SQLstr(Me.cmbStoreName.Text, Me.cmbck.Text)
            End If


            If sWhere_sp <> "" Then
                str = str & " where " & sWhere_sp
            End If

            str = str & " order by mx.商品编号 "


            CNmain.RunSql(str, Reader)

            ' A new table is made on each run, so rows from the previous query are never kept.
            Dt = New DataTable
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = Reader
            CLass_Dgv.T_Dgv = Me.DGV

            CLass_Dgv.T_Sumcol_Text = Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = Sumcol_hjcols

            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = False
            CLass_Dgv.T_table_Name = Me.Name & "." & DGV.Name
            ' The order matters: the table is filled, the totals row is appended, and only then is
            ' it bound to the grid.
            CLass_Dgv.OC_SQLreader_fill_DT()

            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()

        Catch ex As Exception
            ' The prompt is closed before the message box so it does not cover it. The Finally
            ' block closes it again.
            Prompt_Proc_Close()
            MsgBox("报表出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If IsNothing(Reader) = False Then Reader.Close()
            Cursor = Cursors.Default
            Prompt_Proc_Close()

        End Try

    End Sub

    Private Sub BtnDgvSet_Click(sender As Object, e As EventArgs) Handles BtnDgvSet.Click
        Dim F As New frmDgvMenu(Me, DGV, "", Nothing, Nothing)
        F.Left = MousePosition.X
        F.Top = MousePosition.Y
        F.ShowDialog()
        F.Dispose()
    End Sub

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub lookmx()


        Dim Temp_bh As String
        ' The last row holds the totals, so it gives no product code, and the detail form then
        ' opens without a code filter.
        If IsNothing(DGV.CurrentRow) = False AndAlso DGV.CurrentRow.Index <> DGV.Rows.Count - 1 Then
            Temp_bh = DGV.CurrentRow.Cells("商品编号").Value.ToString
        Else
            Temp_bh = ""

        End If


        Dim F As New frmreport_spcgmxb
        If F Is Nothing OrElse F.IsDisposed = True Then
            Exit Sub
        End If
        ' The detail form is shown before its filters are set. Find_sp is called last so that it
        ' reads the copied values.
        F.Show()

        Call Copy_UC_find_windows_sp(Me.UC_find_windows_sp1, F.UC_find_windows_sp1)

        F.Find_SP_Window_FLag_SetAndRet = Find_SP_Window_FLag_SetAndRet
        If Temp_bh <> "" Then
            F.UC_find_windows_sp1.Txtspbh.Text = Temp_bh
            ' Setting a product code forces the detail form's filter panel open, which is what
            ' makes that code count in its query.
            F.Find_SP_Window_FLag_SetAndRet = True
        End If


        F.Uc_Gys1.SetBh(Uc_Gys1.GetBh)
        F.DTPrq1.Value = DTPrq1.Value
        F.DTPrq2.Value = DTPrq2.Value
        F.cmbck.Text = Me.cmbck.Text
        F.cmbStoreName.Text = Me.cmbStoreName.Text
        F.Find_sp()
    End Sub

    Private Sub btnlook_Click(sender As Object, e As EventArgs) Handles Btnlookmx.Click
        Call lookmx()
    End Sub

    Private Sub DGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        Call lookmx()
    End Sub


    Private Sub DGV_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub btnchart_Click(sender As Object, e As EventArgs) Handles btnchart.Click
        ' Passing Rows.Count - 1 keeps the totals row out of the chart.
        Call Chart_Disp(DGV, LBmain.Text, "商品名称", {"采购数量", "采购金额"}, DGV.Rows.Count - 1)
    End Sub

    Private Sub DGV_MouseUp(sender As Object, e As MouseEventArgs) Handles DGV.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call proc_dgv_mouse_right(sender, e, MousePosition, "")
        End If
    End Sub
End Class
