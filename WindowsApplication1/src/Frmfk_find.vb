Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx
''' <summary>
''' 查询付款单(表[付款单])：按日期、供应商、单据编号、结算方式、经手人、门店、备注筛选；
''' 查看时按单据类型打开收款单、预收款单或产生收款的业务单据。
''' </summary>
Public Class Frmfk_find
    ''' <summary>
    ''' Holds the reader, table and grid settings that Find_sp assigns before each fill; header
    ''' clicks on the grid are passed to it as well.
    ''' </summary>
    Private CLass_Dgv As New Class_SQLRD_DT_DGV
    Private SqlStr As String
    Private Dt As New DataTable

    Public Sub New()
        InitializeComponent()
        SetIcon(Me)
        ' If the view permission is refused, the form closes from the constructor and none of the
        ' later setup runs.
        If OC_Check_Ygqx("采购付款_查看", True, "") = False Then
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub me_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        DTPrq1.Value = Get_CurMonth_First_DateAndTime()
        DTPrq2.Value = Get_CurMonth_End_DateAndTime()
        Fill_JSFS(Me.cmbjsfs, "", True)
        Fill_Yggh(cmbjsr)
        Fill_StoreName(cmbStoreName, True, True, True)
        Fill_Ywdjbz(cmbdjbz)
        Uc_Gys1.Fill_Val(False, BtnFind)
        Label2.Text = ""
        chkjs_end.Visible = False
        chkjs_nojq.Visible = False
        BtnDel.Visible = False
    End Sub

    Private Sub BtnPrn_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrn.Click
        ' The print title carries both pickers' text. The layout key (form name "." grid name) is
        ' the same one Find_sp passes as T_table_Name.
        Dim Frm As New frmprndgv(DGV, Me.Name & "." & DGV.Name, "付款单", "起始时间:" & DTPrq1.Text & vbCrLf & "终止时间:" & DTPrq2.Text)
        If Frm Is Nothing OrElse Frm.IsDisposed = True Then Exit Sub
        Frm.ShowDialog()
        Frm.Dispose()
    End Sub

    Private Sub BtnFind_Click(sender As System.Object, e As System.EventArgs) Handles BtnFind.Click
        Call Find_sp()
    End Sub

    Public Sub Find_sp()
        ' These three amount columns are handed to the helper as T_Sumcol_hjcols for the sum row
        ' added after filling.
        Dim Hjcols() As String = {"付款金额", "从预付款中扣除", "去零金额"}
        Dim SumCol_Text As String = "单据编号"
        Dim Dr As OleDb.OleDbDataReader = Nothing
        Me.Cursor = Cursors.WaitCursor
        Try
            ' The left join keeps payment rows whose unit number matches no supplier; for those
            ' rows 单位名称 comes back null.
            SqlStr = "select skd.日期,skd.单据编号,skd.单位类型,skd.单位类型_单位编号 as 单位编号,kh.供应商 as 单位名称,skd.单据类型,skd.单据类型_单据编号 as 业务单据编号" &
                     ",skd.付款金额,skd.从预付款中扣除,skd.去零金额,skd.结算方式,skd.经手人,skd.门店名称,skd.机器编号,skd.单据备注" &
                     " from 付款单 skd left join 供应商信息 kh on skd.单位类型_单位编号=kh.供应商编号"
            ' Between includes both ends of the range. Every text filter below doubles single
            ' quotes before it is concatenated into the SQL.
            SqlStr &= " where skd.日期 between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
            If Uc_Gys1.GetBh <> "" Then SqlStr &= " and skd.单位类型='供应商' and skd.单位类型_单位编号='" & Replace(Uc_Gys1.GetBh, "'", "''") & "'"
            ' A blank box and "所有结算方式" both mean no filter; the store filter treats "所有门店" the
            ' same way.
            If cmbjsfs.Text <> "" And cmbjsfs.Text <> "所有结算方式" Then SqlStr &= " and skd.结算方式='" & Replace(cmbjsfs.Text, "'", "''") & "'"
            ' Matches anywhere in either this voucher's number or the linked business voucher's
            ' number. For example, "012" matches "FK0120" as well as a linked "JH2012".
            If Txtdjbh.Text <> "" Then SqlStr &= " and (skd.单据编号 like '%" & Replace(Txtdjbh.Text, "'", "''") & "%' or skd.单据类型_单据编号 like '%" & Replace(Txtdjbh.Text, "'", "''") & "%')"
            If cmbjsr.Text <> "" Then SqlStr &= " and skd.经手人='" & Replace(cmbjsr.Text, "'", "''") & "'"
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then SqlStr &= " and skd.门店名称='" & Replace(cmbStoreName.Text, "'", "''") & "'"
            If cmbdjbz.Text <> "" Then SqlStr &= " and skd.单据备注 like '%" & Replace(cmbdjbz.Text, "'", "''") & "%'"
            SqlStr &= " order by skd.日期,skd.单据编号"

            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(SqlStr, Dr)
            ' A fresh table is made for each search so earlier results are not kept. The steps
            ' after it must run in order: fill the table from the reader, add the sum row, then
            ' bind to the grid.
            Dt = New DataTable
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = Dr
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = SumCol_Text
            CLass_Dgv.T_Sumcol_hjcols = Hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Me.Name & "." & DGV.Name
            CLass_Dgv.OC_SQLreader_fill_DT()
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
        Catch ex As Exception
            MsgBox("查找付款单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' The reader is closed here whether the query and fill succeeded or threw.
            If IsNothing(Dr) = False Then Dr.Close()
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
        Dim DGVMenu As New frmDgvMenu(Me, DGV, "", Nothing, Nothing)
        DGVMenu.Left = MousePosition.X
        DGVMenu.Top = MousePosition.Y
        DGVMenu.ShowDialog()
        DGVMenu.Dispose()
    End Sub

    ''' <summary>付款单、预付款单打开付款单本身；其它付款打开产生它的业务单据。</summary>
    Private Sub btnlook_Click(sender As System.Object, e As System.EventArgs) Handles btnlook.Click, DGV.DoubleClick
        If IsNothing(DGV.CurrentRow) Then MsgBox("请先在表格中选择一行！") : Exit Sub
        Dim Djbh As String = "" & DGV.CurrentRow.Cells("单据编号").Value.ToString
        ' A row with an empty voucher number has nothing to open and is ignored.
        If Djbh = "" Then Exit Sub
        Dim Djlx As String = "" & DGV.CurrentRow.Cells("单据类型").Value.ToString
        Select Case Djlx
            Case YwDj_Type.Fkd, YwDj_Type.Yfkd, ""
                ' A blank type is treated as a payment voucher and opened by its own number.
                If Djlx = "" Then Djlx = YwDj_Type.Fkd
                Look_YWDJ(Djlx, Djbh, False, False)
            Case Else
                Dim Ywdjbh As String = "" & DGV.CurrentRow.Cells("业务单据编号").Value.ToString
                If Ywdjbh = "" Then Exit Sub
                ' Other types open the business voucher named in 业务单据编号. A Nothing result from
                ' Look_YWDJ means that type cannot be shown.
                If Look_YWDJ(Djlx, Ywdjbh, False, False) Is Nothing Then MsgBox("不能查看此类单据：" & Djlx)
        End Select
    End Sub
End Class
