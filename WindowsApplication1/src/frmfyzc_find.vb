' Lets a user search expense-payment records by date range, payment method, document number,
' invoice number, handler, store, remark and settlement state, then shows them in a grid with a
' sum row. Find_sp builds the SQL from the filter controls and hands the reader to CLass_Dgv,
' which fills the table and grid. CLass_Dgv is kept between searches, so header sorting acts on
' the last result. Ret_djbh copies the current row's number and date into Select_djbh and
' Select_rq, which the delete handler reads before deleting and searching again.
Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

Public Class frmfyzc_find
    ''' <summary>
    ''' Reused across searches; column-header sorting goes through this same instance.
    ''' </summary>
    Private CLass_Dgv As New Class_SQLRD_DT_DGV
    Private SqlStr As String
    Private Dt As New DataTable
    ''' <summary>
    ''' One-element arrays set by Ret_djbh and read by BtnDel_Click.
    ''' </summary>
    Public Select_djbh() As String
    Private Select_rq() As Date

    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        ' When the permission check returns False, Close is called while the form is still being
        ' built.
        If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("费用支出_查看", True, "") Then
            Me.Close()
        End If
    End Sub

    Private Sub me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The default search range is the current month, from its first to its last date and time.
        DTPrq1.Value = MyProg.Mdl_公共子程序.Get_CurMonth_First_DateAndTime()
        DTPrq2.Value = MyProg.Mdl_公共子程序.Get_CurMonth_End_DateAndTime()
        Fill_JSFS(cmbjsfs, "", True)
        Fill_Yggh(cmbjsr)
        Fill_StoreName(cmbStoreName, True, True, True)
        Fill_Ywdjbz(cmbdjbz)
    End Sub

    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        Dim FrmYindao As New frmprndgv(DGV, Me.Name & "." & DGV.Name, "费用支出", "起始时间:" & DTPrq1.Text & vbCrLf & "终止时间:" & DTPrq2.Text)
        If (FrmYindao Is Nothing) OrElse FrmYindao.IsDisposed Then
            Exit Sub
        End If
        FrmYindao.ShowDialog()
        FrmYindao.Dispose()
    End Sub

    Private Sub BtnFind_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Find_sp()
    End Sub

    Public Sub Find_sp()
        Dim Cmd As System.Data.OleDb.OleDbDataReader = Nothing
        Dim HJcol_Text As String = "结算方式"
        ' These columns are passed to CLass_Dgv as the columns totalled in the sum row, and
        ' HJcol_Text is passed as its text column.
        Dim SumSumcol_hjcols() As String = {"合计金额", "已付款", "去零", "应付款"}
        Dim str As String = ""
        Me.Cursor = Cursors.WaitCursor
        Try

            ' If neither box is checked, no query runs. Finally still resets the cursor and closes
            ' the prompt.
            If chkjs_end.Checked = False And chkjs_nojq.Checked = False Then
                MessageBox.Show("结清状态至少选择一种！")
                Exit Sub
            End If

            ' DISTINCT removes rows that are identical in every selected column.
            SqlStr = "select distinct 日期,单据编号, 结算方式,合计金额,已付款,去零,应付款,发票单号,经手人,制单人,门店名称,机器编号,单据备注 from 费用支出"
            SqlStr &= " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"

            ' Each text filter doubles single quotes, so O'Neil becomes O''Neil inside the SQL
            ' literal.
            If cmbjsfs.Text <> "" And cmbjsfs.Text <> "所有结算方式" Then
                SqlStr = SqlStr & " and [结算方式] = '" & cmbjsfs.Text.Replace("'", "''") & "'"
            End If

            ' This is a substring match: "12" finds any document number that contains 12.
            If Txtdjbh.Text <> "" Then
                SqlStr = SqlStr & " and [单据编号] like '%" & Txtdjbh.Text.Replace("'", "''") & "%'"
            End If

            If txtfpdh.Text <> "" Then
                SqlStr = SqlStr & " and [发票单号] like '%" & txtfpdh.Text.Replace("'", "''") & "%'"
            End If

            If cmbjsr.Text <> "" Then
                SqlStr = SqlStr & " and 经手人 ='" & cmbjsr.Text.Replace("'", "''") & "'"
            End If

            If (cmbStoreName.Text <> "") And (cmbStoreName.Text <> "所有门店") Then
                SqlStr = SqlStr & " and 门店名称 ='" & cmbStoreName.Text.Replace("'", "''") & "'"
            End If

            If cmbdjbz.Text <> "" Then
                SqlStr = SqlStr & " and 单据备注 like  '%" & cmbdjbz.Text.Replace("'", "''") & "%'"
            End If
            ' With both boxes checked, no condition is added. With only one checked, rows are
            ' limited to 应付款=0 or 应付款<>0.
            If chkjs_end.Checked And chkjs_nojq.Checked Then
            Else
                '结清状态：0:完全结清  1:未结清
                If chkjs_end.Checked Then
                    SqlStr &= " and 应付款=0"
                End If
                If chkjs_nojq.Checked Then
                    SqlStr &= " and 应付款<>0"
                End If
            End If
            SqlStr &= " order by 日期 "
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            ' The reader comes back in Cmd. Finally closes it whether filling succeeds or throws.
            CNmain.RunSql(SqlStr.ToString, Cmd)
            ' A fresh table for each search means rows from an earlier search are not kept.
            Dt = New DataTable
            With CLass_Dgv
                .T_Dt = Dt
                .T_SQLreader = Cmd
                .T_Dgv = DGV
                .T_Sumcol_Text = HJcol_Text
                .T_Sumcol_hjcols = SumSumcol_hjcols
                .T_Add_NO = True
                .T_RowHeadersVisible = True
                .T_table_Name = Me.Name & "." & DGV.Name
                ' The order matters: the table is filled from the reader first, then the sum row
                ' is added, then the grid is bound.
                .OC_SQLreader_fill_DT()
                .OC_DT_Add_SumRow(Nothing, Nothing, "", "")
                .OC_Dt_To_Dgv()
            End With
        Catch ex As Exception
            MsgBox("查找费用支出出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(Cmd) Then
                Cmd.Close()
            End If
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub

    '「用户」排列
    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub BtnDgvSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click
        Dim Menu As New frmDgvMenu(Me, DGV, "", Nothing, Nothing)
        ' The menu opens at the current mouse position.
        Menu.Left = MousePosition.X
        Menu.Top = MousePosition.Y
        Menu.ShowDialog()
        Menu.Dispose()
    End Sub

    ''' <summary>
    ''' Double-clicking the grid opens the same document as the view button.
    ''' </summary>
    Private Sub btnlook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlook.Click, DGV.DoubleClick
        Dim Djbh As String = ""
        If IsNothing(DGV.CurrentRow) Then
            MsgBox("请先在表格中选择一行！")
            Exit Sub
        End If
        Djbh = DGV.CurrentRow.Cells("单据编号").Value.ToString
        Chg_YWDJ(YwDj_Type.Fyzc, Djbh)
    End Sub

    Private Function Ret_djbh() As Boolean
        '提取 单据编号  和日期

        ReDim Select_djbh(0)
        ' The array is reset first, so every early return leaves Select_djbh(0) empty.
        Select_djbh(0) = ""

        If DGV.CurrentRow Is Nothing Then
            MsgBox("请先选择表格中的记录！", MsgBoxStyle.Information)
            Return False
        End If

        ' A current row whose 日期 cell is not a date makes the function return False with no
        ' message.
        If Not IsDate(DGV.Rows(DGV.CurrentRow.Index).Cells("日期").Value) Then
            Return False
        End If

        ReDim Select_djbh(0)
        Select_djbh(0) = DGV.Rows(DGV.CurrentRow.Index).Cells("单据编号").Value.ToString
        ReDim Select_rq(0)
        Select_rq(0) = CDate(DGV.Rows(DGV.CurrentRow.Index).Cells("日期").Value)

        ' An empty document number counts as no selection, even when the date is valid.
        If Select_djbh(0) = "" Then
            MsgBox("请先选择表格中的记录！", MsgBoxStyle.Information)
            Return False
        End If
        Return True
    End Function

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        If Ret_djbh() = False Then Exit Sub

        ' Deleting stops when Check_JZ_Date returns False for the row's date.
        If Check_JZ_Date(Select_rq(0)) = False Then
            Exit Sub
        End If

        If MessageBox.Show("您确认要删除单据:" & Select_djbh(0) & " 吗?" & vbCrLf & "注:相关的金额会被撤消！", "删除", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub

        ' The grid is searched again only when the delete reports success, so the deleted row
        ' disappears.
        If MyDJ.Mdl_金额_收款单_付款单.FYZCD_DEL(Select_djbh(0)) = True Then
            Find_sp()
        End If
    End Sub

End Class
