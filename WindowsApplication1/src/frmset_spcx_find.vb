' Searches promotion documents stored in 商品促销单总表 (one row per document) and 商品促销单明细表 (one row per
' line) and shows the result in DGV in one of three modes picked by radio buttons: one row per
' document, one row per line, or one row per product with summed quantities. Each mode builds its
' own SQL from the shared date range, document-number text and the validity and completion check
' boxes. While the product filter panel is open, it also adds the filter text and colour/size
' values from UC_find_windows_sp1. The reader from CNmain.RunSql goes to the shared CLass_Dgv
' helper, which fills a fresh DataTable, adds a totals row and binds it to the grid. View, copy,
' delete and add buttons act on the selected rows, and delete and add rerun the search afterwards.
Option Compare Text
Imports System.Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx
Public Class frmset_spcx_find

    ''' <summary>
    ''' One helper serves every search. Each search overwrites its properties before filling, so the
    ''' header-click sorting and row renumbering below act on whatever the last search bound.
    ''' </summary>
    Private CLass_Dgv As New Class_SQLRD_DT_DGV  '商品信息类
    ''' <summary>
    ''' Replaced at the start of each search. The document and line modes run it directly; the
    ''' product mode wraps it as a grouped subquery.
    ''' </summary>
    Private SqlStr As New StringBuilder
    ''' <summary>
    ''' A new DataTable is made before every fill, so columns from a previous mode never mix with
    ''' the new result.
    ''' </summary>
    Private Dt As New DataTable
    Dim Item_Type As String = "商品"
    Public Select_djbh() As String       '窗体调用接收数组
    ''' <summary>
    ''' The view permission is checked first, and if it fails the form closes and the rest of setup
    ''' is skipped. Lacking the manage permission only disables delete, add and copy; searching,
    ''' viewing and printing stay available.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        SetIcon(Me)
        '检查窗体操作员权限
        If Not OC_Check_Ygqx("商品促销_查看", True, "") Then
            Me.Close()
            Exit Sub
        End If
        If Not OC_Check_Ygqx("商品促销_管理", False, "") Then
            btndelydd.Enabled = False
            btnadd.Enabled = False
            btncopydj.Enabled = False
        End If
    End Sub
    Private Sub me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' Assigning the property its own value forces Find_SP_Windows_Disp to run once layout
        ' exists, so button text, filter visibility and panel height match the stored flag, which
        ' starts as False.
        Find_SP_Window_FLag_SetAndRet = Find_SP_Window_FLag
    End Sub
    Private Sub btnfind_sp_Click(sender As Object, e As EventArgs) Handles btnfind_sp.Click
        ' Goes through the property so every click both flips the flag and redraws the panel.
        Find_SP_Window_FLag_SetAndRet = Not Find_SP_Window_FLag
    End Sub

#Region "增加商品查询条件属性"
    ''' <summary>
    ''' Read directly by every search. While it is False, any product conditions and colour/size
    ''' values left in the filter control are ignored in "sql" mode.
    ''' </summary>
    Private Find_SP_Window_FLag As Boolean = False
    ''' <summary>
    ''' The setter refreshes the layout on every assignment, even when the value is unchanged;
    ''' me_Shown depends on this.
    ''' </summary>
    Public Property Find_SP_Window_FLag_SetAndRet() As Boolean
        Get
            Return Find_SP_Window_FLag
        End Get
        Set(value As Boolean)
            Find_SP_Window_FLag = value
            Find_SP_Windows_Disp()
        End Set
    End Property
    Private Sub UC_find_windows_sp1_Resize(sender As Object, e As EventArgs) Handles UC_find_windows_sp1.Resize
        ' Keeps Pan_find's bottom at the filter control's bottom when the control changes size
        ' while it is shown.
        If Find_SP_Window_FLag Then Pan_find.Height = UC_find_windows_sp1.Height + UC_find_windows_sp1.Top
    End Sub
    ''' <summary>
    ''' Collapsed, Pan_find is as tall as Pandj. Expanded, it reaches the filter control's bottom:
    ''' for example Top 40 plus Height 120 gives 160.
    ''' </summary>
    Private Sub Find_SP_Windows_Disp()
        If Find_SP_Window_FLag = False Then
            btnfind_sp.Text = "增加商品筛选条件▼"
            UC_find_windows_sp1.Visible = False
            Pan_find.Height = Pandj.Height
            Exit Sub
        End If
        btnfind_sp.Text = "隐藏商品筛选条件▲"
        UC_find_windows_sp1.Visible = True
        Pan_find.Height = UC_find_windows_sp1.Top + UC_find_windows_sp1.Height
    End Sub
#End Region
#Region "公共查询条件设置"
    ''' <summary>
    ''' DTPrq1 and DTPrq2 default to today from 00:00:00 to 23:59:59. They are the range every
    ''' search applies to the document date.
    ''' </summary>
    Private Sub my_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        DTPrq1.Value = Get_CurToday_DateAndTime000000()
        DTPrq2.Value = Get_CurToday_DateAndTime235959()
        dtprq_start.Value = Get_CurMonth_First_DateAndTime()
        dtprq_end.Value = Get_CurMonth_End_DateAndTime()
        Fill_Uc_Find_windows_Sp(UC_find_windows_sp1)
        UC_find_windows_sp1.Panyscm.Visible = True
    End Sub
#End Region
    ''' <summary>
    ''' Doubles single quotes so a typed value can sit inside a '...' literal; for example O'Neil
    ''' becomes O''Neil.
    ''' </summary>
    Private Function Sql_Quote(ByVal Value As String) As String
        Return Replace(Value, "'", "''")
    End Function
    Private Sub BtnPrn_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrn.Click
        ' The layout name follows the current mode, so printing uses the same saved column layout
        ' as the grid on screen.
        Dim frm As New frmprndgv(DGV, Get_Tab_Dgv_Name(), "促销单", "")
        If frm Is Nothing Then Exit Sub
        ' The dialog is skipped if the form was already disposed while being constructed.
        If frm.IsDisposed Then Exit Sub
        frm.ShowDialog()
        frm.Dispose()
    End Sub
    Private Sub BtnFind_Click(sender As System.Object, e As System.EventArgs) Handles BtnFind.Click
        ' "sql" makes the search take product conditions from the filter control.
        ' "outform_in_sqlstr" uses the Outform_in_Sqlstr argument instead, and any other value
        ' gives no product condition. Option Compare Text and ToLower make the match
        ' case-insensitive.
        Find_sp("sql")
    End Sub
    ''' <summary>
    ''' Validation runs before any query. The modes are radio buttons, so one search normally runs;
    ''' if none is checked, nothing runs.
    ''' </summary>
    Private Sub Find_sp(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        If Not Check_Start_Find_Condition() Then Exit Sub
        If Optdispmode_dj.Checked Then Call Find_sp_hz(Find_Type, Outform_in_Sqlstr)
        If Optdispmode_mx.Checked Then Call Find_sp_mx(Find_Type, Outform_in_Sqlstr)
        If Optdispmode_tj.Checked Then Call Find_sp_tj(Find_Type, Outform_in_Sqlstr)
    End Sub
    ''' <summary>
    ''' When both boxes of a group are checked, the searches add no condition for that group. With
    ''' none checked they would also add none, so this check stops an empty choice from silently
    ''' meaning "all".
    ''' </summary>
    Private Function Check_Start_Find_Condition() As Boolean
        '检查查询条件是否有欠缺
        If Not chkzt_YXDJ.Checked And Not chkzt_WXDJ.Checked Then
            MessageBox.Show("至少需要选择一个单据状态！", "查询条件欠缺", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        If Not chkcxsl_wc.Checked And Not chkcxsl_nowc.Checked Then
            MessageBox.Show("至少需要选择一个单据状态！", "查询条件欠缺", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If


        Return True
    End Function
    '查询商品促销单
    Private Sub Find_sp_mx(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        ' These names must match the column aliases in the SELECT below, because the helper sums
        ' the columns by name. Index 0 to 4 gives five columns.
        Dim Dgv_hjcols(4) As String   '对DGV表格要进行合计的数量列赋值
        Dgv_hjcols(0) = "数量"
        Dgv_hjcols(1) = "金额"
        Dgv_hjcols(2) = "已销售数量"
        Dgv_hjcols(3) = "待销售数量"
        Dgv_hjcols(4) = "总库存数"
        Dim Dgv_Sumcol_Text As String = "商品名称"  '对DGV表格要进行合计的文本列赋值

        Dim Where_wz_str As String = ""
        Dim myReader As OleDbDataReader = Nothing '查询指定日期范围内的销售单据

        ' The left join keeps lines whose product is missing from 新商品信息, but a product filter on
        ' 新商品信息 columns then drops them.
        Dim Sqlstr_sp_cx_mx As String = "select [mx].*,[新商品信息].[条形码],[新商品信息].[商品名称],[新商品信息].[类别],[新商品信息].[单位],[新商品信息].[数量] as 总库存数 from 商品促销单明细表 mx left join 新商品信息 on mx.商品编号=新商品信息.商品编号"
        Cursor = Cursors.WaitCursor
        Try
            '--------------------------------商品筛选条件-----------------------------------------
            Select Case Find_Type.ToLower
                Case Is = "sql"
                    '如果用户点选了商品筛选条件，那么从商品信息窗体中获取筛选条件
                    If Find_SP_Window_FLag Then
                        Where_wz_str = UC_find_windows_sp1.Get_SQLstr("", "")
                    End If
                Case Is = "outform_in_sqlstr"
                    '获取传入的商品筛选条件
                    Where_wz_str = Outform_in_Sqlstr

            End Select
            '-----------------------------从新商品信息表中查询符合要求的单据号-------------
            If Where_wz_str <> "" Then
                ' The filter is parenthesised so any OR inside it stays grouped when a colour/size
                ' condition is joined with "and".
                Sqlstr_sp_cx_mx &= " where (" & Where_wz_str & ")"
            End If
            ' Colour and size count only while the panel is shown. The keyword depends on whether
            ' a WHERE already exists: filter 类别='A' plus colour red gives "where (类别='A') and
            ' mx.颜色 ='red'".
            If Find_SP_Window_FLag AndAlso (UC_find_windows_sp1.Cmbys.Text <> "" Or UC_find_windows_sp1.cmbcm.Text <> "") Then
                '假如只选择了颜色或尺码中的一个属性
                If Where_wz_str <> "" Then
                    Sqlstr_sp_cx_mx &= " and"
                Else
                    Sqlstr_sp_cx_mx &= " where"
                End If
                '假如即选择了颜色，又选择了尺码
                If UC_find_windows_sp1.Cmbys.Text <> "" And UC_find_windows_sp1.cmbcm.Text <> "" Then
                    Sqlstr_sp_cx_mx &= " mx.颜色 ='" & Sql_Quote(UC_find_windows_sp1.Cmbys.Text) & "'" _
                        & " and mx.尺码='" & Sql_Quote(UC_find_windows_sp1.cmbcm.Text) & "'"
                ElseIf UC_find_windows_sp1.Cmbys.Text <> "" Then
                    Sqlstr_sp_cx_mx &= " mx.颜色 ='" & Sql_Quote(UC_find_windows_sp1.Cmbys.Text) & "'"
                ElseIf UC_find_windows_sp1.cmbcm.Text <> "" Then
                    Sqlstr_sp_cx_mx &= " mx.尺码='" & Sql_Quote(UC_find_windows_sp1.cmbcm.Text) & "'"

                End If
            End If
            '拼接查询语句
            SqlStr = New StringBuilder()
            ' 待销售数量 is the line quantity minus the quantity sold; for example 10 and 3 give 7.
            SqlStr.Append("select ").Append("djmx.单据编号,") _
                                 .Append("dj.日期,") _
                                 .Append("dj.有效,") _
                                 .Append("dj.起始时间,") _
                                 .Append("dj.终止时间,") _
                                 .Append("djmx.[商品编号],") _
                                 .Append("djmx.[条形码],") _
                                 .Append("djmx.[商品名称],") _
                                 .Append("djmx.[颜色],") _
                                 .Append("djmx.[尺码],") _
                                 .Append("djmx.[类别],") _
                                 .Append("djmx.[单位],") _
                                 .Append("djmx.数量,") _
                                 .Append("djmx.单价,") _
                                 .Append("djmx.折扣,") _
                                 .Append("djmx.折后单价,") _
                                 .Append("djmx.金额,") _
                                 .Append("djmx.已销售数量,") _
                                 .Append("djmx.数量- djmx.已销售数量 as  待销售数量,") _
                                 .Append("djmx.总库存数,") _
                                 .Append("djmx.备注")
            ' The filtered line query becomes derived table djmx. The date condition on dj below
            ' also drops lines whose document row is missing.
            SqlStr.Append(" from (" & Sqlstr_sp_cx_mx & ") djmx" & _
                          " left join 商品促销单总表 dj on [djmx].[单据编号]=[dj].[单据编号]")
            '------------------------------------------增加日期筛选条件----------------------------------------------------------
            SqlStr.Append(" where dj.[日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###")
            ' Partial match anywhere in the document number.
            If Txtdjbh.Text <> "" Then
                SqlStr.Append(" and djmx.[单据编号] like '%").Append(Sql_Quote(Txtdjbh.Text)).Append("%'")
            End If
            ' A condition is added only when exactly one box is checked. Both checked means no
            ' condition, and none checked was already rejected.
            If Not (chkzt_YXDJ.Checked And chkzt_WXDJ.Checked) Then
                If chkzt_YXDJ.Checked Then
                    SqlStr.Append(" and dj.[有效]=true")
                End If
                If chkzt_WXDJ.Checked Then
                    SqlStr.Append(" and dj.[有效]=false")
                End If
            End If
            ' A line counts as finished once sold reaches the quantity: 10 sold of 10 is finished,
            ' 9 of 10 is not.
            If Not (chkcxsl_wc.Checked And chkcxsl_nowc.Checked) Then
                If chkcxsl_wc.Checked Then
                    SqlStr.Append(" and djmx.[已销售数量]>=djmx.[数量]")

                End If
                If chkcxsl_nowc.Checked Then
                    SqlStr.Append(" and djmx.[已销售数量]<djmx.[数量]")
                End If
            End If
            ' Sorting by document and then id keeps each document's lines together and in id
            ' order.
            SqlStr.Append(" order by [djmx].[单据编号],[djmx].[id] ")


            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            ' RunSql hands back the open reader through myReader, which the Finally block closes.
            CNmain.RunSql(SqlStr.ToString, myReader)

            ' The grid is unbound before the new table is built, so it never shows the old table
            ' during the rebuild.
            DGV.DataSource = Nothing
            Dt = New DataTable

            DGV.DataSource = Nothing
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = myReader
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = Dgv_Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = Dgv_hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()
            ' The order matters: the table is filled from the reader, then the totals row is
            ' added, then the table is bound to the grid.
            CLass_Dgv.OC_SQLreader_fill_DT()
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
            '检查用户权限，按设置的权限决定是否隐藏DGV中的列
            Call Check_Qx()

        Catch ex As Exception
            ' Any failure while building, running or binding is reported here. Finally still
            ' closes the reader, restores the cursor and closes the prompt.
            MsgBox("查找单据出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(myReader) Then
                myReader.Close()
            End If
            Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub
    '查询商品促销单
    Private Sub Find_sp_tj(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        Dim Dgv_hjcols(4) As String   '对DGV表格要进行合计的数量列赋值
        ' The summed quantity is aliased 促销数量, so the totals list must use that name instead of
        ' 数量.
        Dgv_hjcols(0) = "促销数量"
        Dgv_hjcols(1) = "金额"
        Dgv_hjcols(2) = "已销售数量"
        Dgv_hjcols(3) = "待销售数量"
        Dgv_hjcols(4) = "总库存数"
        Dim Dgv_Sumcol_Text As String = "商品名称"  '对DGV表格要进行合计的文本列赋值

        Dim Where_wz_str As String = ""
        Dim myReader As OleDbDataReader = Nothing '查询指定日期范围内的销售单据
        Dim Sqlstr_sp_cx_tj As String
        Cursor = Cursors.WaitCursor
        Try

            SqlStr = New StringBuilder()
            SqlStr.Append("select djmx.商品编号,SUM(djmx.数量) AS 促销数量,SUM(djmx.金额) AS 金额,SUM(djmx.已销售数量) AS 已销售数量 ") _
                                 .Append(" from  商品促销单明细表  djmx left join 商品促销单总表 dj on [djmx].[单据编号]=[dj].[单据编号]")
            '------------------------------------------增加日期筛选条件----------------------------------------------------------
            SqlStr.Append(" where dj.[日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###")
            If Txtdjbh.Text <> "" Then
                SqlStr.Append(" and djmx.[单据编号] like '%").Append(Sql_Quote(Txtdjbh.Text)).Append("%'")
            End If
            '------------------------------------------增加商品属性筛选条件----------------------------------------------------------
            If Find_SP_Window_FLag AndAlso (UC_find_windows_sp1.Cmbys.Text <> "" Or UC_find_windows_sp1.cmbcm.Text <> "") Then
                If UC_find_windows_sp1.Cmbys.Text <> "" Then
                    SqlStr.Append(" and djmx.颜色 ='" & Sql_Quote(UC_find_windows_sp1.Cmbys.Text) & "'")
                End If
                If UC_find_windows_sp1.cmbcm.Text <> "" Then
                    SqlStr.Append(" and djmx.尺码 ='" & Sql_Quote(UC_find_windows_sp1.cmbcm.Text) & "'")
                End If
            End If
            If Not (chkzt_YXDJ.Checked And chkzt_WXDJ.Checked) Then
                If chkzt_YXDJ.Checked Then
                    SqlStr.Append(" and dj.[有效]=true")
                End If
                If chkzt_WXDJ.Checked Then
                    SqlStr.Append(" and dj.[有效]=false")
                End If
            End If
            ' Completion is judged per line before grouping, so a product with one finished and
            ' one unfinished line sums only the lines that match.
            If Not (chkcxsl_wc.Checked And chkcxsl_nowc.Checked) Then
                If chkcxsl_wc.Checked Then
                    SqlStr.Append(" and djmx.[已销售数量]>=djmx.[数量]")

                End If
                If chkcxsl_nowc.Checked Then
                    SqlStr.Append(" and djmx.[已销售数量]<djmx.[数量]")
                End If
            End If
            ' Grouping by product alone merges all colours and sizes of a product into one row
            ' unless the colour/size filter narrows the lines.
            SqlStr.Append(" GROUP by [djmx].[商品编号]  ")
            ' Stock comes from 新商品信息.数量, and the product filter is applied after grouping, in the
            ' outer WHERE.
            Sqlstr_sp_cx_tj = "select  mx.商品编号,新商品信息.[条形码],新商品信息.[商品名称],新商品信息.[类别],新商品信息.[单位],mx.促销数量,mx.金额,mx.已销售数量 , mx.促销数量-mx.已销售数量 as 待销售数量,新商品信息.数量 as 总库存数  from (" & SqlStr.ToString & ") mx left join 新商品信息 on mx.商品编号=新商品信息.商品编号"

            Select Case Find_Type.ToLower
                Case Is = "sql"
                    '如果用户点选了商品筛选条件，那么从商品信息窗体中获取筛选条件
                    If Find_SP_Window_FLag Then
                        Where_wz_str = UC_find_windows_sp1.Get_SQLstr("", "")
                    End If
                Case Is = "outform_in_sqlstr"
                    '获取传入的商品筛选条件
                    Where_wz_str = Outform_in_Sqlstr

            End Select
            If Where_wz_str <> "" Then
                Sqlstr_sp_cx_tj &= " where (" & Where_wz_str & ")"
            End If
            ' Appended after the optional WHERE so the ORDER BY stays last.
            Sqlstr_sp_cx_tj &= " order by mx.[商品编号]"

            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(Sqlstr_sp_cx_tj, myReader)

            DGV.DataSource = Nothing
            Dt = New DataTable
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = myReader
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = Dgv_Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = Dgv_hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()
            CLass_Dgv.OC_SQLreader_fill_DT()
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
            '检查用户权限，按设置的权限决定是否隐藏DGV中的列
            Call Check_Qx()
        Catch ex As Exception
            MsgBox("查找单据出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(myReader) Then
                myReader.Close()
            End If
            Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try

    End Sub
    '查询商品促销单
    Private Sub Find_sp_hz(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        Dim Dgv_hjcols(4) As String   '对DGV表格要进行合计的数量列赋值
        Dgv_hjcols(0) = "合计数量"
        Dgv_hjcols(1) = "合计金额"
        ' 商品种类 is summed like the quantity columns in the totals row.
        Dgv_hjcols(2) = "商品种类"
        Dgv_hjcols(3) = "已销售数量"
        Dgv_hjcols(4) = "待销售数量"


        ' The totals label goes in the document-number column.
        Dim Dgv_Sumcol_Text As String = "单据编号"  '对DGV表格要进行合计的文本列赋值

        Dim Where_wz_str As String = ""
        Dim myReader As OleDbDataReader = Nothing '查询指定日期范围内的销售单据
        Cursor = Cursors.WaitCursor
        Try

            SqlStr = New StringBuilder()
            SqlStr.Append("select  单据编号, 有效, 只限会员参加, 日期 as 制单日期,促销门店, 起始时间 as 促销起始时间,终止时间 as 促销终止时间") _
                  .Append(" ,合计数量,合计金额,商品种类,合计已销售数量 as 已销售数量,合计数量-合计已销售数量 as 待销售数量,单据备注,工号") _
                  .Append(" from 商品促销单总表 [zb] ")
            '------------------------------------------增加日期筛选条件----------------------------------------------------------
            SqlStr.Append(" where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###")
            If Txtdjbh.Text <> "" Then SqlStr.Append(" and [单据编号] like '%").Append(Sql_Quote(Txtdjbh.Text)).Append("%'")
            '--------------处理单据状态条件--------------------------------
            If chkzt_YXDJ.Checked And chkzt_WXDJ.Checked Then
            ElseIf chkzt_YXDJ.Checked Then
                SqlStr.Append(" and [有效]=true")
            ElseIf chkzt_WXDJ.Checked Then
                SqlStr.Append(" and [有效]=false")
            End If
            '-------------------------------处理促销状态条件--------------------
            If chkcxsl_wc.Checked And chkcxsl_nowc.Checked Then
            ElseIf chkcxsl_wc.Checked Then
                SqlStr.Append(" and [合计已销售数量]>=[合计数量]")
            ElseIf chkcxsl_nowc.Checked Then
                SqlStr.Append(" and [合计已销售数量]<[合计数量]")
            End If


            Select Case Find_Type.ToLower
                Case Is = "sql"
                    '如果用户点选了商品筛选条件，那么从商品信息窗体中获取筛选条件
                    If Find_SP_Window_FLag Then
                        Where_wz_str = UC_find_windows_sp1.Get_SQLstr("", "")
                    End If
                Case Is = "outform_in_sqlstr"
                    '获取传入的商品筛选条件
                    Where_wz_str = Outform_in_Sqlstr
            End Select
            ' Two nested IN lists: first the products matching the filter, then the numbers of
            ' documents containing any of them.
            If Where_wz_str <> "" Then
                Dim Sp_ss_Sqlstr_sp As String = "select [商品编号] from [新商品信息] where " & Where_wz_str
                Dim Sp_ss_Sqlstr_spdjbh As String = "select [单据编号] from 商品促销单明细表 where [商品编号] in (" & Sp_ss_Sqlstr_sp & ")"
                '被选中的单据编号
                '注意：不能用连接查询单据编号，因为一个单据里面可能有多个商品满足筛选条件，那么就会导致表里面多个相同的单据编号
                SqlStr.Append(" and [单据编号] in (" & Sp_ss_Sqlstr_spdjbh & ")")
            End If
            ' This is a separate IN list joined with "and". A document passes if one line matches
            ' the product filter and any line, not necessarily the same one, matches the
            ' colour/size.
            If Find_SP_Window_FLag AndAlso (UC_find_windows_sp1.Cmbys.Text <> "" Or UC_find_windows_sp1.cmbcm.Text <> "") Then
                Dim Sp_mx_ss_sqlstr_spdjbh As String = "select [单据编号] from 商品促销单明细表"
                '假如即选择了颜色，又选择了尺码
                If UC_find_windows_sp1.Cmbys.Text <> "" And UC_find_windows_sp1.cmbcm.Text <> "" Then
                    Sp_mx_ss_sqlstr_spdjbh &= " where 颜色 ='" & Sql_Quote(UC_find_windows_sp1.Cmbys.Text) & "'" _
                        & " and 尺码='" & Sql_Quote(UC_find_windows_sp1.cmbcm.Text) & "'"
                ElseIf UC_find_windows_sp1.Cmbys.Text <> "" Then
                    Sp_mx_ss_sqlstr_spdjbh &= " where 颜色 ='" & Sql_Quote(UC_find_windows_sp1.Cmbys.Text) & "'"
                ElseIf UC_find_windows_sp1.cmbcm.Text <> "" Then
                    Sp_mx_ss_sqlstr_spdjbh &= " where 尺码='" & Sql_Quote(UC_find_windows_sp1.cmbcm.Text) & "'"
                End If
                SqlStr.Append(" and [单据编号] in (" & Sp_mx_ss_sqlstr_spdjbh & ")")
            End If
            SqlStr.Append(" order by [单据编号]")

            Prompt_Proc_Disp("软件正在处理，请稍等。。。")

            CNmain.RunSql(SqlStr.ToString, myReader)
            Dt = New DataTable
            DGV.DataSource = Nothing
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = myReader
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = Dgv_Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = Dgv_hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()
            CLass_Dgv.OC_SQLreader_fill_DT()
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
            '检查用户权限，按设置的权限决定是否隐藏DGV中的列
            Call Check_Qx()
        Catch ex As Exception
            MsgBox("查找单据出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(myReader) Then
                myReader.Close()
            End If
            Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try


    End Sub
    '-------------------查询类完毕，增加删除单据类开始----------------------------------------------

#Region "检查用户权限，按设置的权限决定是否隐藏DGV中的列"
    Private Sub Check_Qx()

    End Sub

#End Region
    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        ' Passes the clicked column index to the helper, which works on the table from the last
        ' search.
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub Btnclose_Click(sender As System.Object, e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub
    Private Sub BtnDgvSet_Click(sender As System.Object, e As System.EventArgs) Handles BtnDgvSet.Click

        ' The menu opens at the mouse pointer and uses the layout name of the current mode.
        Dim frmdgvmenu = New frmDgvMenu(Me, DGV, Get_Tab_Dgv_Name(), Nothing, Nothing)
        frmdgvmenu.Left = MousePosition.X
        frmdgvmenu.Top = MousePosition.Y
        frmdgvmenu.ShowDialog()
        frmdgvmenu.Dispose()
    End Sub

    '--------------------处理dgv行双击事件，查看单据信息开始--------------------------------------
    '单据信息表
    Private Sub btnlook_Click(sender As System.Object, e As System.EventArgs) Handles btnlook.Click, DGV.DoubleClick
        If Not Check_Btn_Allow() Then Exit Sub
        Dim ddbh As String = ""
        If IsNothing(DGV.CurrentRow) Then
            MsgBox("请先在表格中选择一行！")
            Exit Sub
        Else
            ddbh = DGV.CurrentRow.Cells("单据编号").Value.ToString
        End If
        Look_YWDJ(YwDj_Type.Cxd, ddbh, False, False)
    End Sub
    '--------------------处理dgv行双击事件，查看单据信息结束--------------------------------------
    '--------------------复制开单开始--------------------------------------
    '单据信息表
    Private Sub btncopydj_Click(sender As System.Object, e As System.EventArgs) Handles btncopydj.Click
        If Not Check_Btn_Allow() Then Exit Sub
        Dim ddbh As String = ""
        If IsNothing(DGV.CurrentRow) Then
            MsgBox("请先在表格中选择一行！")
            Exit Sub

        Else
            ddbh = DGV.CurrentRow.Cells("单据编号").Value.ToString
        End If
        ' Same call as viewing except for the last argument, which is True here.
        Look_YWDJ(YwDj_Type.Cxd, ddbh, False, True)
    End Sub
    Private Sub Optdispmode_dj_CheckedChanged(sender As Object, e As EventArgs) Handles Optdispmode_dj.CheckedChanged
        ' CheckedChanged fires for the button losing its check as well as the one gaining it.
        ' Testing Checked gives one search per switch, and Me.Visible prevents searches while the
        ' form loads.
        If Me.Visible And Optdispmode_dj.Checked Then
            Call Find_sp("sql")
        End If

    End Sub
    Private Sub Optdispmode_mx_CheckedChanged(sender As Object, e As EventArgs) Handles Optdispmode_mx.CheckedChanged
        If Me.Visible And Optdispmode_mx.Checked Then
            Call Find_sp("sql")
        End If

    End Sub
    Private Sub Optdispmode_tj_CheckedChanged(sender As Object, e As EventArgs) Handles Optdispmode_tj.CheckedChanged
        If Me.Visible And Optdispmode_tj.Checked Then
            Call Find_sp("sql")
        End If

    End Sub
    ''' <summary>
    ''' Collects the distinct document numbers of all selected rows. In line mode, several selected
    ''' lines of one document give one number.
    ''' </summary>
    Private Sub btndelydd_Click(sender As System.Object, e As System.EventArgs) Handles btndelydd.Click
        If Not Check_Btn_Allow() Then Exit Sub
        '删除所有单据，或者删除明细
        If MsgBox("您确认要删除这些选中的单据吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim Checkd As Boolean = False
        ' Starts as an empty array; xabs holds the last used index as the array grows by one per
        ' new number.
        Dim ddbh_arr(-1) As String
        Dim xabs As Integer = -1
        For I As Integer = 0 To DGV.Rows.Count - 1
            If DGV.Rows(I).Selected Then
                '判断是否跟前面的重复了，
                If Not Check_arr_samp_strval(ddbh_arr, DGV.Rows(I).Cells("单据编号").Value.ToString) Then
                    xabs += 1
                    ReDim Preserve ddbh_arr(xabs)
                    ddbh_arr(xabs) = DGV.Rows(I).Cells("单据编号").Value.ToString
                    Checkd = True
                End If
            End If
        Next
        If Checkd Then
            ' After the delete the rows are renumbered and the search is rerun, which rebuilds the
            ' grid from the database.
            Del_YWDJ(YwDj_Type.Cxd, ddbh_arr, True, False)
            CLass_Dgv.OC_Dgv_XH_rewrite()
            MsgBox("删除操作完成！", MsgBoxStyle.Information)
            Call Find_sp("sql")
        Else
            MsgBox("您还没有选中单据，请点击表格进行选择")
        End If
    End Sub
    ''' <summary>
    ''' Gives each mode its own layout key; with form name frmset_spcx_find, grid DGV and line mode
    ''' it is "frmset_spcx_find.DGV.明细". If no mode is checked, the suffix is omitted.
    ''' </summary>
    Private Function Get_Tab_Dgv_Name() As String
        If Optdispmode_dj.Checked Then
            Return Name & "." & DGV.Name & ".单据"
        ElseIf Optdispmode_mx.Checked Then
            Return Name & "." & DGV.Name & ".明细"
        ElseIf Optdispmode_tj.Checked Then
            Return Name & "." & DGV.Name & ".统计"
        End If
        Return Name & "." & DGV.Name
    End Function

    Private Sub btnadd_Click(sender As System.Object, e As System.EventArgs) Handles btnadd.Click
        Dim Frm As New frmset_spcx_dj
        If Frm Is Nothing Then Exit Sub
        If Frm.IsDisposed Then Exit Sub
        ' The search is rerun only when the new-document dialog returns OK.
        If Frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            '重新调用刚才的查找语句
            Call Find_sp("sql")
        End If
        Frm.Dispose()
    End Sub
    ''' <summary>
    ''' Guards the view, copy and delete actions, which read 单据编号 from the grid, a column that only
    ''' the document and line modes provide.
    ''' </summary>
    Private Function Check_Btn_Allow() As Boolean
        If Optdispmode_tj.Checked Then
            MessageBox.Show("当前是在商品汇总方式，不可以做此项操作！")
            Return False
        End If

        Return True
    End Function
End Class
