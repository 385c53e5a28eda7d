' A WinForms search form for records in the 其它收入 table. Find_sp builds one SQL query from the date
' pickers, combo boxes, text boxes and settlement check boxes, and hands the reader to CLass_Dgv,
' which fills a new DataTable, adds a sum row and binds the result to DGV. The print, view and
' delete buttons work on that grid; deleting runs Find_sp again with the same filters. With Option
' Compare Text, comparisons such as the "所有门店" check ignore case.
Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

Public Class frmqtsr_find
    ''' <summary>
    ''' One helper instance is kept for the form's life, so column-header clicks can act on the grid
    ''' it last filled.
    ''' </summary>
    Private CLass_Dgv As New Class_SQLRD_DT_DGV
    Private SqlStr As String
    Private Dt As New DataTable
    ''' <summary>
    ''' Ret_djbh always leaves one element here, either "" or the selected row's document number.
    ''' </summary>
    Public Select_djbh() As String
    Private Select_rq() As Date

    ''' <summary>
    ''' The permission check uses 其它收入_查看; without it the form closes before it is shown.
    ''' </summary>
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)

        '-----检查用户权限-------
        If OC_Check_Ygqx("其它收入_查看", True, "") = False Then
            Me.Close()
            Exit Sub
        End If

    End Sub
    Private Sub me_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The date range starts as the whole current month.
        DTPrq1.Value = Get_CurMonth_First_DateAndTime()
        DTPrq2.Value = Get_CurMonth_End_DateAndTime()

        Fill_JSFS(Me.cmbjsfs, "", True)
        Fill_Yggh(cmbjsr)
        Fill_StoreName(cmbStoreName, True, True, True)
        Fill_Ywdjbz(cmbdjbz)
    End Sub

    Private Sub BtnPrn_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrn.Click
        ' The grid name is passed with the form name as a key, the same key Find_sp gives
        ' CLass_Dgv, and the date range becomes the printout header.
        Dim Frm As New frmprndgv(DGV, Me.Name & "." & DGV.Name, "其它收入", "起始时间:" & DTPrq1.Text & vbCrLf & "终止时间:" & DTPrq2.Text)
        If Frm Is Nothing OrElse Frm.IsDisposed = True Then Exit Sub
        Frm.ShowDialog()
        Frm.Dispose()
    End Sub
    Private Sub BtnFind_Click_1(sender As System.Object, e As System.EventArgs) Handles BtnFind.Click
        Call Find_sp()
    End Sub

    Sub Find_sp()
        Dim Hjcols() As String = {"合计金额", "已收款", "去零", "应收款"}
        Dim SumCol_Text As String = "结算方式"
        Dim Info As String = ""
        Dim Dr As OleDb.OleDbDataReader = Nothing
        Me.Cursor = Cursors.WaitCursor
        Try

            ' Exit Sub inside Try still runs Finally, so the cursor is restored.
            If chkjs_end.Checked = False And chkjs_nojq.Checked = False Then
                MessageBox.Show("结清状态至少选择一种！")
                Exit Sub
            End If

            SqlStr = ("select distinct 日期,单据编号, 结算方式,合计金额,已收款,去零,应收款,发票单号,经手人,制单人,门店名称,机器编号,单据备注 from 其它收入")
            ' Both date bounds are written into the SQL text using the shared OC_format_DateTime
            ' format, so the range includes both endpoints.
            SqlStr = SqlStr & " where [日期] between ###" & DTPrq1.Value.ToString(Mdl_全局变量.OC_format_DateTime) & "### and ###" + DTPrq2.Value.ToString(Mdl_全局变量.OC_format_DateTime) + "###"

            ' Single quotes are doubled before each value is placed in a literal, so a value like
            ' O'Brien becomes O''Brien.
            If cmbjsfs.Text <> "" And cmbjsfs.Text <> "所有结算方式" Then SqlStr = SqlStr + " and [结算方式] = '" + Replace(cmbjsfs.Text, "'", "''") + "'"
            If Txtdjbh.Text <> "" Then SqlStr = SqlStr + " and [单据编号] like '%" + Replace(Txtdjbh.Text, "'", "''") + "%'"
            If txtfpdh.Text <> "" Then SqlStr = SqlStr + " and [发票单号] like '%" + Replace(txtfpdh.Text, "'", "''") + "%'"
            If cmbjsr.Text <> "" Then SqlStr = SqlStr + " and 经手人 ='" + Replace(cmbjsr.Text, "'", "''") + "'"
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then SqlStr = SqlStr + " and 门店名称 ='" + Replace(cmbStoreName.Text, "'", "''") + "'"
            If cmbdjbz.Text <> "" Then SqlStr = SqlStr & " and 单据备注 like  '%" & Replace(cmbdjbz.Text, "'", "''") & "%'"

            ' With both boxes checked, no 应收款 filter is added. With only the first, only rows with
            ' 应收款 = 0 are kept; with only the second, only rows with 应收款 <> 0.
            If chkjs_end.Checked = True And chkjs_nojq.Checked = True Then
                'nothing to do!
            Else

                If chkjs_end.Checked = True Then SqlStr = SqlStr & " and 应收款=0"
                If chkjs_nojq.Checked = True Then SqlStr = SqlStr & " and 应收款<>0"
            End If
            SqlStr = SqlStr + " order by 日期 "

            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(SqlStr.ToString, Dr)
            '-------窗体表格控件赋值:由于每次搜索后会将Dt重新赋值,但之前的已定义的CLass没保存此情况，所以重新定义一下T_Dt-----------------------------
            Dt = New DataTable
            CLass_Dgv.T_Dt = Dt
            '----------------------------------
            CLass_Dgv.T_SQLreader = Dr
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = SumCol_Text
            CLass_Dgv.T_Sumcol_hjcols = Hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Me.Name & "." & DGV.Name
            ' The order matters: first fill the table from the reader, then add the sum row over
            ' Hjcols, then push the table to the grid.
            CLass_Dgv.OC_SQLreader_fill_DT()
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()



        Catch ex As Exception

            MsgBox("查找其它收入出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)

        Finally

            ' Dr stays Nothing if RunSql was never reached or failed, so it is only closed when
            ' set.
            If IsNothing(Dr) = False Then
                Dr.Close()
            End If

            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try

    End Sub
    Private Sub DGV_ColumnHeaderMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub Btnclose_Click(sender As System.Object, e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub BtnDgvSet_Click(sender As System.Object, e As System.EventArgs) Handles BtnDgvSet.Click
        Dim DGVMenu As frmDgvMenu
        DGVMenu = New frmDgvMenu(Me, DGV, "", Nothing, Nothing)
        DGVMenu.Left = MousePosition.X
        DGVMenu.Top = MousePosition.Y   '------获取更好显示的坐标
        DGVMenu.ShowDialog()
        DGVMenu.Dispose()

    End Sub
    ''' <summary>
    ''' Handles both the button and a double-click on the grid, and opens the document in the
    ''' selected row.
    ''' </summary>
    Private Sub btnlook_Click(sender As System.Object, e As System.EventArgs) Handles btnlook.Click, DGV.DoubleClick
        Dim Djbh As String = ""

        If IsNothing(DGV.CurrentRow) Then MsgBox("请先在表格中选择一行！") : Exit Sub
        Djbh = DGV.CurrentRow.Cells("单据编号").Value.ToString
        Chg_YWDJ(YwDj_Type.Qtsr, Djbh)

    End Sub
    Private Function Ret_djbh() As Boolean

        ' Clearing first means every False return leaves Select_djbh(0) as "".
        ReDim Select_djbh(0)
        Select_djbh(0) = ""

        ' A row whose 日期 cell is not a date is refused without a message.
        If DGV.CurrentRow Is Nothing Then
            MsgBox("请先选择表格中的记录！", MsgBoxStyle.Information)
            Return False

        ElseIf IsDate(DGV.Rows(DGV.CurrentRow.Index).Cells("日期").Value) = False Then
            Return False

        End If

        ReDim Select_djbh(0)
        Select_djbh(0) = DGV.Rows(DGV.CurrentRow.Index).Cells("单据编号").Value.ToString
        ReDim Select_rq(0)
        Select_rq(0) = DGV.Rows(DGV.CurrentRow.Index).Cells("日期").Value


        If Select_djbh(0) = "" Then
            MsgBox("请先选择表格中的记录！", MsgBoxStyle.Information)
            Return False
        End If

        Return True

    End Function
    Private Sub BtnDel_Click(sender As System.Object, e As System.EventArgs) Handles BtnDel.Click
        If Ret_djbh() = False Then
            Exit Sub
        End If

        ' Check_JZ_Date gets the row's date and can stop the delete before the user is asked to
        ' confirm.
        If Check_JZ_Date(Select_rq(0)) = False Then Exit Sub

        If MessageBox.Show("您确认要删除单据:" & Select_djbh(0) & " 吗?" & vbCrLf & "注:相关的金额会被撤消！", "删除", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The search only runs again after a successful delete, so the grid stays as it was if the
        ' delete fails.
        If MyDJ.QTSLD_DEL(Select_djbh(0)) = True Then Call Find_sp()
    End Sub
End Class
