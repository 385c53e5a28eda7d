' Searches retail sale records in the tables "零售总表" and "零售明细表" and shows them in DGV in one of
' four layouts, chosen by the Optdispmode radio buttons. Find_sp checks the checkbox conditions
' and then calls one builder per layout. Each builder assembles a SQL string into the shared
' SqlStr from the form's filter controls and runs it through CNmain.RunSql. It then hands the
' reader to CLass_Dgv, which fills a fresh Dt, adds a sum row and binds the grid, after which
' Check_Qx runs. Find_SP_Window_FLag, changed through its property, both shows the product filter
' panel and decides whether that panel's filters enter the query. The form can also settle
' outstanding "欠款" documents of one member inside a CNmain transaction, and in "单选" state it hands
' a chosen document number back through Select_djbh.
Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx
Imports WindowsApplication1.MyHD
Imports WindowsApplication1.MyDJ

''' <summary>
''' Callers construct the form, may call Set_Window_Work_State, and then show it. The constructor
''' may already have called Close if the permission check failed.
''' </summary>
Public Class frmqt_find
    ''' <summary>
    ''' Shared by all four search layouts. Each search assigns every T_ property it uses before
    ''' calling the OC_ methods. Column header clicks are forwarded to the same instance, so sorting
    ''' always acts on whatever the most recent search set up.
    ''' </summary>
    Private CLass_Dgv As New Class_SQLRD_DT_DGV
    ''' <summary>
    ''' Each builder replaces this with a new StringBuilder before appending. In the two grouped
    ''' layouts it holds only the inner GROUP BY query, which is then wrapped in a second string.
    ''' </summary>
    Private SqlStr As New System.Text.StringBuilder
    ''' <summary>
    ''' Replaced by a new table on every search and handed to CLass_Dgv as T_Dt. disp_sp_ys_cm_kcsl
    ''' declares its own local Dt and works on the grid's DataSource instead of this field.
    ''' </summary>
    Private Dt As New DataTable
    Private Item_Type As String = "商品"
    ''' <summary>
    ''' Filled by Ret_djbh with exactly one element. After a failed selection it holds a single
    ''' empty string, so callers should read it only after the dialog returns OK.
    ''' </summary>
    Public Select_djbh() As String
    ''' <summary>
    ''' When True, the product panel is visible and its product, colour/size and supplier conditions
    ''' are added to the query. The activity and header filters apply either way. Starts False, so
    ''' the panel starts hidden once the Shown event applies it.
    ''' </summary>
    Private Find_SP_Window_FLag As Boolean = False
    Private Work_State_str As String = ""

    ''' <summary>
    ''' InitializeComponent has to run first because SetIcon and Close act on the built form. When
    ''' OC_Check_Ygqx returns False, the constructor calls Close and returns early, before any
    ''' caller can show the form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Call SetIcon(Me)
        If OC_Check_Ygqx("零售_查看单据", True, "") = False Then
            Me.Close()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value stays inside the '...' literal it is concatenated
    ''' into. For example, ab'c becomes ab''c. Nothing becomes "". Wildcard characters such as % are
    ''' left unchanged, so in the LIKE filters they still act as wildcards.
    ''' </summary>
    Private Function Sql_Text(ByVal Value As String) As String
        If Value Is Nothing Then Return ""
        Return Value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' With "单选", the select button is shown and the grid selects whole rows. Any other value hides
    ''' the button. BtnSelect_djbh_Click tests that button's Visible to choose between returning a
    ''' document number and opening the document, so this has to be called before the user
    ''' double-clicks. Always returns True.
    ''' </summary>
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        Me.Work_State_str = _Work_State_str
        Select Case _Work_State_str
            Case "单选"
                Me.BtnSelect_djbh.Visible = True
                Me.DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Case Else
                Me.BtnSelect_djbh.Visible = False
        End Select
        Return True
    End Function
    Private Sub me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Assigning the flag through the property runs Find_SP_Windows_Disp, so the button text,
        ' panel visibility and Pan_find height match the flag at first display, whatever the
        ' designer left them as.
        Me.Find_SP_Window_FLag_SetAndRet = Me.Find_SP_Window_FLag
    End Sub

    Private Sub btnfind_sp_Click(sender As Object, e As EventArgs) Handles btnfind_sp.Click
        ' Going through the property, instead of the field, refreshes the panel on every click.
        Me.Find_SP_Window_FLag_SetAndRet = Not Me.Find_SP_Window_FLag
    End Sub

    ''' <summary>
    ''' The setter always calls Find_SP_Windows_Disp, even when the value does not change, which is
    ''' what lets me_Shown use it to force a redraw.
    ''' </summary>
    Public Property Find_SP_Window_FLag_SetAndRet() As Boolean
        Get
            Return Find_SP_Window_FLag
        End Get
        Set(ByVal value As Boolean)

            Find_SP_Window_FLag = value

            Call Find_SP_Windows_Disp()
        End Set
    End Property

    Private Sub UC_find_windows_sp1_Resize(sender As Object, e As EventArgs) Handles UC_find_windows_sp1.Resize
        ' Sizes Pan_find to the bottom edge of the product filter. With the designer values that
        ' is Top 181 plus Height 106, giving 287, while the filter is shown.
        If Find_SP_Window_FLag Then Pan_find.Height = Me.UC_find_windows_sp1.Height + Me.UC_find_windows_sp1.Top
    End Sub

    ''' <summary>
    ''' When hidden, Pan_find shrinks to Pandj.Height, so only the document condition area is shown.
    ''' When shown, it grows to the bottom of the product filter. The Resize handler keeps that
    ''' height in step afterwards.
    ''' </summary>
    Private Sub Find_SP_Windows_Disp()
        If Find_SP_Window_FLag = False Then
            btnfind_sp.Text = "增加商品筛选条件▼"

            UC_find_windows_sp1.Visible = False

            Me.Pan_find.Height = Me.Pandj.Height
        Else
            btnfind_sp.Text = "隐藏商品筛选条件▲"

            UC_find_windows_sp1.Visible = True

            Me.Pan_find.Height = Me.UC_find_windows_sp1.Top + Me.UC_find_windows_sp1.Height
        End If
    End Sub
    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' These two values bound the inclusive BETWEEN on 日期 in every builder, so they set the
        ' default search window.
        Me.DTPrq1.Value = Get_CurToday_DateAndTime000000()
        Me.DTPrq2.Value = Get_CurToday_DateAndTime235959()
        Call Fill_Ck(cmbck, YwDj_Type.Lsd, True, True, True)

        Call Fill_Yggh(cmbgh)

        Call Fill_Yggh(cmbywy)

        Call Fill_Ywdjbz(cmbdjbz)
        ' "积分赠送" is added only when Check_CMB_samp_strval returns False, so it is never listed
        ' twice. The builders match 单据备注 with LIKE '%...%', so choosing it finds any remark
        ' containing that text.
        If Check_CMB_samp_strval(cmbdjbz, "积分赠送") = False Then
            cmbdjbz.Items.Add("积分赠送")
        End If

        Call Fill_All_HDname(cmbhdname)

        Call Fill_All_HDtype(cmbhdtype)
        ' "赠送商品" is appended after the fills, so it sits at the end of both lists. The builders
        ' compare it by equality against 活动名称 and 活动类型.
        cmbhdname.Items.Add("赠送商品")
        cmbhdtype.Items.Add("赠送商品")

        Call Fill_Uc_Find_windows_Sp(Me.UC_find_windows_sp1)
        UC_find_windows_sp1.Panyscm.Visible = True

        ' Later, when the product panel is shown and Uc_Gys1.GetBh() is not empty, each builder
        ' restricts results to the product codes listed for that code in [wj进货单价].
        Call Me.Uc_Gys1.Fill_Val(False, Me.BtnFind)
        ' panjszt.Visible is what Check_Start_Find_Condition and every builder test. When
        ' LOA_Int_HY_QK is not 1, the settlement checkboxes are ignored, debt and settled
        ' documents are both returned, and the settlement button is hidden.
        If LOA_Int_HY_QK = 1 Then
            Me.panjszt.Visible = True
            Me.btnjsqkd.Visible = True
        Else
            Me.panjszt.Visible = False
            Me.btnjsqkd.Visible = False
        End If

        Call Fill_StoreName(cmbStoreName, True, True, True)

        Call Fill_jqbh(cmbjqbh)

    End Sub


    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        ' The dialog receives the grid itself, the layout name of the current mode and a header
        ' built from the two date pickers' display text.
        Dim _frmprndgv As New frmprndgv(Me.DGV, Me.Get_Tab_Dgv_Name(), "零售单", "起始时间:" & DTPrq1.Text & vbNewLine & "终止时间:" & DTPrq2.Text)
        ' Skips showing when the dialog already disposed itself during construction.
        If _frmprndgv Is Nothing OrElse _frmprndgv.IsDisposed = True Then
            Exit Sub
        End If
        _frmprndgv.ShowDialog()
        _frmprndgv.Dispose()
    End Sub

    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        ' The button always uses "sql" mode, so any product condition comes from the panel rather
        ' than from a caller's string.
        Call Find_sp("sql")
    End Sub
    ''' <summary>
    ''' 查找商品，通过UC条件
    ''' </summary>
    ''' <param name="Find_Type">=“SQL”，就是用 uc条件直接查找数据；=“Outform_in_Sqlstr" 就用外部传入的SQL语句查找出数据</param>
    ''' <remarks></remarks>
    Public Sub Find_sp(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        ' Hidden before every search. Only Find_sp_mx and Find_sp_tjyscm show it again, because
        ' the stock lookup reads the 颜色 and 尺码 columns, which only those two results contain.
        Me.btndisp_kcsl.Visible = False
        ' Nothing is queried, and the grid keeps its old content, when the checkboxes leave
        ' nothing to search.
        If Check_Start_Find_Condition() = False Then
            Exit Sub
        End If
        ' Four separate Ifs rather than ElseIf. With radio buttons at most one is checked, so one
        ' builder runs, and none runs if no button is checked. Every builder lowercases Find_Type,
        ' so "SQL" and "sql" behave the same.
        If Optdispmode_dj.Checked Then
            Call Find_sp_hz(Find_Type, Outform_in_Sqlstr)
        End If
        If Optdispmode_mx.Checked Then
            Call Find_sp_mx(Find_Type, Outform_in_Sqlstr)
        End If
        If Optdispmode_tjsp.Checked Then
            Call Find_sp_tjsp(Find_Type, Outform_in_Sqlstr)
        End If
        If Optdispmode_tjyscm.Checked Then
            Call Find_sp_tjyscm(Find_Type, Outform_in_Sqlstr)
        End If
    End Sub

    ''' <summary>
    ''' 检查开始查询前的条件
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Check_Start_Find_Condition() As Boolean
        ' Uses non-short-circuit And. Only the case where both boxes are cleared is rejected, and
        ' with both checked the builders add no 退货 filter at all.
        If Me.chkzt_sale.Checked = False And Me.chkzt_TH.Checked = False Then
            MessageBox.Show("至少需要选择一个业务类型！", "查询条件欠缺", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        ' Checked only when the panel is visible, matching the builders, which ignore these boxes
        ' otherwise.
        If panjszt.Visible = True Then
            If Me.chkjszt_jq.Checked = False And Me.chkjszt_qk.Checked = False Then
                MessageBox.Show("至少需要选择一个结算状态！", "查询条件欠缺", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' 查询明细明细
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Find_sp_mx(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        ' Builds two levels. The inner query reads detail rows joined to product data and applies
        ' the product, colour/size, supplier and activity filters. The outer query joins each row
        ' to its header in the total table for the date, number and header filters.
        Me.btndisp_kcsl.Visible = True
        Dim _OleDbDataReader As OleDb.OleDbDataReader = Nothing
        Dim Sumcol_Text As String = "商品名称"
        Dim hjcols() As String = {"数量", "金额", "零售价金额", "优惠金额", "商品返点金额", "成本金额", "毛利金额"}
        Dim Find_SP_ExtSqlStr As String = ""
        Dim Have_Where_Flag As Boolean = False

        Me.Cursor = Cursors.WaitCursor

        Try
            Dim zb_tablename As String = ""
            Dim mx_tablename As String = ""
            zb_tablename = "零售总表"
            mx_tablename = "零售明细表"

            ' The inner query aliases the detail table as mx. The outer query refers to the whole
            ' inner result as djmx.
            Dim djmx_sqlstr As String = "select [mx].*,[新商品信息].[条形码],[新商品信息].[商品名称],[新商品信息].[类别],[新商品信息].[单位] from " & mx_tablename & " mx" & _
            " left join 新商品信息 on mx.商品编号=新商品信息.商品编号"

            ' Any other Find_Type leaves the condition empty, as does "sql" when the panel is
            ' hidden. An outside string is inserted verbatim in parentheses as the inner WHERE, so
            ' it must be a boolean expression on the mx and 新商品信息 columns.
            Select Case Find_Type.ToLower
                Case "sql"
                    If Find_SP_Window_FLag = True Then
                        Find_SP_ExtSqlStr = UC_find_windows_sp1.Get_SQLstr(Me.cmbStoreName.Text, Me.cmbck.Text)
                    End If
                Case "outform_in_sqlstr"
                    Find_SP_ExtSqlStr = Outform_in_Sqlstr
            End Select
            ' Have_Where_Flag records whether the inner query already has a WHERE, so each later
            ' condition picks " and " or " where ". For example, with no product condition, a
            ' colour gives " where  mx.颜色 ='…'", and a supplier then adds " and  mx.[商品编号] in
            ' (…)".
            If Find_SP_ExtSqlStr <> "" Then
                Have_Where_Flag = True
                djmx_sqlstr = djmx_sqlstr & " where (" & Find_SP_ExtSqlStr & ")"
            End If
            '颜色尺码----
            If Find_SP_Window_FLag AndAlso (UC_find_windows_sp1.Cmbys.Text <> "" Or UC_find_windows_sp1.cmbcm.Text <> "") Then
                djmx_sqlstr = djmx_sqlstr & IIf(Have_Where_Flag, " and ", " where ")

                Have_Where_Flag = True

                ' Both values together give one combined condition. Otherwise the outer guard
                ' ensures exactly one of the two inner Ifs below is true, so the WHERE/AND prefix
                ' added above is never followed by two bare conditions.
                If UC_find_windows_sp1.Cmbys.Text <> "" And UC_find_windows_sp1.cmbcm.Text <> "" Then
                    djmx_sqlstr = djmx_sqlstr & " mx.颜色 ='" & Sql_Text(UC_find_windows_sp1.Cmbys.Text) & "' and mx.尺码='" & Sql_Text(UC_find_windows_sp1.cmbcm.Text) & "'"
                Else
                    If UC_find_windows_sp1.Cmbys.Text <> "" Then
                        djmx_sqlstr = djmx_sqlstr & " mx.颜色 ='" & Sql_Text(UC_find_windows_sp1.Cmbys.Text) & "'"
                    End If
                    If UC_find_windows_sp1.cmbcm.Text <> "" Then
                        djmx_sqlstr = djmx_sqlstr & " mx.尺码='" & Sql_Text(UC_find_windows_sp1.cmbcm.Text) & "'"
                    End If
                End If
            End If

            '供应商---
            If Find_SP_Window_FLag = True And Me.Uc_Gys1.GetBh() <> "" Then
                ' Keeps only detail rows whose product code appears for the chosen supplier code
                ' in [wj进货单价].
                Dim sp_sqlstr As String = "select [商品编号] from [wj进货单价] where 供应商编号='" & Sql_Text(Me.Uc_Gys1.GetBh) & "'"
                djmx_sqlstr = djmx_sqlstr & IIf(Have_Where_Flag, " and ", " where ") & " mx.[商品编号] in (" & sp_sqlstr & ") "
                Have_Where_Flag = True
            End If

            '活动-------------------
            If Me.cmbhdname.Text <> "" Then
                djmx_sqlstr = djmx_sqlstr & IIf(Have_Where_Flag, " and ", " where ") & " mx.[活动名称] ='" & Sql_Text(Me.cmbhdname.Text) & "'"
                Have_Where_Flag = True
            End If
            If Me.cmbhdtype.Text <> "" Then
                djmx_sqlstr = djmx_sqlstr & IIf(Have_Where_Flag, " and ", " where ") & " mx.[活动类型] ='" & Sql_Text(Me.cmbhdtype.Text) & "'"
                Have_Where_Flag = True
            End If


            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select ").Append("djmx.单据编号,").Append("dj.日期,").Append("dj.仓库,").Append("dj.退货,").Append("dj.会员卡号,").Append("dj.业务员,").Append("dj.工号,").Append("dj.门店名称,").Append("dj.机器编号,").Append("djmx.[商品编号],").Append("djmx.[条形码],").Append("djmx.[商品名称],").Append("djmx.[颜色],").Append("djmx.[尺码],").Append("djmx.[类别],").Append("djmx.[单位],").Append("djmx.数量,")
            SqlStr.Append("djmx.单价,").Append("djmx.折扣,").Append("djmx.折后单价,").Append("djmx.金额,").Append("djmx.零售价,").Append("djmx.零售价金额,").Append("djmx.优惠金额,").Append("djmx.商品返点率,").Append("djmx.商品返点金额,").Append("djmx.成本单价,").Append("djmx.成本金额,").Append("djmx.毛利金额,").Append("djmx.毛利率,").Append("djmx.活动名称,").Append("djmx.活动类型,").Append("dj.欠款")
            SqlStr.Append(" from (").Append(djmx_sqlstr).Append(") djmx").Append(" left join ").Append(zb_tablename).Append(" dj on [djmx].[单据编号]=[dj].[单据编号]")
            ' BETWEEN is inclusive at both ends. Both bounds go through OC_format_DateTime and are
            ' wrapped in "###" exactly as the other builders do.
            SqlStr.Append(" where dj.[日期] between ###").Append(DTPrq1.Value.ToString(OC_format_DateTime)).Append("### and ###").Append(DTPrq2.Value.ToString(OC_format_DateTime)).Append("###")
            '添加右键编辑时，这里如果从第一、第二式编号那设置都为空了，所有要加这个条件
            If Me.Txtdjbh1.Text <> "" And Me.Txtdjbh2.Text = "" Then
                SqlStr.Append(" and djmx.[单据编号] like '%").Append(Sql_Text(Me.Txtdjbh1.Text)).Append("%'")
            End If
            If Me.Txtdjbh1.Text = "" And Me.Txtdjbh2.Text <> "" Then
                SqlStr.Append(" and djmx.[单据编号] like '%").Append(Sql_Text(Me.Txtdjbh2.Text)).Append("%'")
            End If
            If Me.Txtdjbh1.Text <> "" And Me.Txtdjbh2.Text <> "" Then
                SqlStr.Append(" and djmx.[单据编号] >= '").Append(Sql_Text(Me.Txtdjbh1.Text)).Append("' and djmx.单据编号 <='").Append(Sql_Text(Me.Txtdjbh2.Text)).Append("'")
            End If
            ' Only the exact text "所有仓库" skips the filter, compared case-insensitively under
            ' Option Compare Text. An empty box is not skipped and adds a filter for an empty 仓库.
            If cmbck.Text <> "所有仓库" Then
                SqlStr.Append(" and dj.[仓库]='").Append(Sql_Text(cmbck.Text)).Append("'")
            End If

            If Me.cmbywy.Text <> "" Then
                SqlStr.Append(" and dj.[业务员]='").Append(Sql_Text(cmbywy.Text)).Append("'")
            End If
            If Me.cmbdjbz.Text <> "" Then
                SqlStr.Append(" and dj.[单据备注] like '%" & Sql_Text(Me.cmbdjbz.Text) & "%'")
            End If

            If Me.txthykh.Text <> "" Then
                SqlStr.Append(" and 会员卡号 = '" & Sql_Text(Me.txthykh.Text) & "'")
            End If
            If Me.cmbgh.Text <> "" Then
                SqlStr.Append(" and 工号 = '" & Sql_Text(Me.cmbgh.Text) & "'")
            End If

            ' Unlike the warehouse, the store filter is skipped both for an empty box and for
            ' "所有门店".
            If Me.cmbStoreName.Text <> "" And Me.cmbStoreName.Text <> "所有门店" Then
                SqlStr.Append(" and 门店名称 = '" & Sql_Text(Me.cmbStoreName.Text) & "'")
            End If
            If Me.cmbjqbh.Text <> "" Then
                SqlStr.Append(" and  机器编号 = '" & Sql_Text(Me.cmbjqbh.Text) & "'")
            End If

            If panjszt.Visible = True Then
                ' Adds a filter only when exactly one box is checked: 结清 alone gives 欠款=false and
                ' 欠款 alone gives 欠款=true. Both checked returns both kinds, and both cleared never
                ' gets here because of Check_Start_Find_Condition.
                If chkjszt_jq.Checked = False Or chkjszt_qk.Checked = False Then
                    If chkjszt_jq.Checked = True Then
                        SqlStr.Append(" and dj.[欠款]=false")
                    End If
                    If chkjszt_qk.Checked = True Then
                        SqlStr.Append(" and dj.[欠款]=true")
                    End If
                End If

            End If
            ' Same pattern for the two business types: one box gives '销售' or '退货', and both give
            ' no filter.
            If Me.chkzt_sale.Checked = False Or Me.chkzt_TH.Checked = False Then
                If chkzt_sale.Checked = True Then
                    SqlStr.Append(" and dj.[退货]='销售'")
                End If
                If chkzt_TH.Checked = True Then
                    SqlStr.Append(" and dj.[退货]='退货'")
                End If
            End If
            ' Sorting by document and then by detail id keeps each document's lines together and
            ' in stored order.
            SqlStr.Append(" order by [djmx].[单据编号],[djmx].[id] ")

            ' The prompt is closed in Finally, so it disappears even when the query fails.
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")

            ' RunSql hands back an open reader, which stays open until OC_SQLreader_fill_DT has
            ' read it. That is why it is closed in Finally and not right after this call.
            CNmain.RunSql(SqlStr.ToString, _OleDbDataReader)
            ' The grid is unbound and a new table is created before CLass_Dgv is reconfigured.
            ' Fill, sum row and binding must run in this order, so the sum row is part of the
            ' bound table.
            Me.Dt = New DataTable
            Me.DGV.DataSource = Nothing
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = _OleDbDataReader
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Me.Get_Tab_Dgv_Name
            CLass_Dgv.OC_SQLreader_fill_DT()
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()

            ' Runs after OC_Dt_To_Dgv, so it works on the rows just bound.
            CLass_Dgv.Set_Dgv_djzt_ThDJ_Color("退货")
            ' Runs after binding because it addresses grid columns by name.
            Call Check_Qx()
        Catch ex As Exception
            ' On any failure the grid may stay unbound, since DataSource was cleared before the
            ' fill.
            MsgBox("查找零售单出错！" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(_OleDbDataReader) Then _OleDbDataReader.Close()
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub
    ''' <summary>
    ''' 查询零售单汇总
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Find_sp_hz(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        ' Queries only the header table. Every condition on detail rows becomes "[单据编号] in (select
        ' [单据编号] from 零售明细表 where …)", so a document is listed once if any of its lines match.
        ' Leaves btndisp_kcsl hidden, because the result has no 颜色 or 尺码 columns.
        Dim _OleDbDataReader As OleDb.OleDbDataReader = Nothing
        Dim Sumcol_Text As String = "退货"
        ' These header total columns feed the sum row, and 退货 is passed as Sumcol_Text for it.
        Dim hjcols() As String = {"合计数量", "合计商品种类", "合计金额", "合计零售价金额", "合计优惠金额", "合计成本金额", "合计返点金额", "合计毛利金额", "本单积分"}
        Dim Find_SP_ExtSqlStr As String = ""

        Me.Cursor = Cursors.WaitCursor

        Try
            Dim zb_tablename As String = ""
            Dim mx_tablename As String = ""
            zb_tablename = "零售总表"
            mx_tablename = "零售明细表"

            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select  单据编号, 日期, 仓库,退货,会员卡号,结算方式")
            SqlStr.Append(" ,合计数量,合计商品种类,合计金额,合计零售价金额,合计优惠金额,合计返点金额 ,合计成本金额,合计毛利金额,合计毛利率,客户给付,找零金额,找零方式,找零卡号,本单积分,业务员,单据备注,工号,门店名称,机器编号,欠款,打印,打印时间")
            SqlStr.Append(" from ").Append(zb_tablename).Append(" [zb] ")
            SqlStr.Append(" where [日期] between ###").Append(DTPrq1.Value.ToString(OC_format_DateTime)).Append("### and ###").Append(DTPrq2.Value.ToString(OC_format_DateTime)).Append("###")
            '添加右键编辑时，这里如果从第一、第二式编号那设置都为空了，所有要加这个条件
            If Me.Txtdjbh1.Text <> "" And Me.Txtdjbh2.Text = "" Then
                SqlStr.Append(" and [单据编号] like '%").Append(Sql_Text(Me.Txtdjbh1.Text)).Append("%'")
            End If
            If Me.Txtdjbh1.Text = "" And Me.Txtdjbh2.Text <> "" Then
                SqlStr.Append(" and [单据编号] like '%").Append(Sql_Text(Me.Txtdjbh2.Text)).Append("%'")
            End If
            If Me.Txtdjbh1.Text <> "" And Me.Txtdjbh2.Text <> "" Then
                SqlStr.Append(" and [单据编号] >= '").Append(Sql_Text(Me.Txtdjbh1.Text)).Append("' and 单据编号 <='").Append(Sql_Text(Me.Txtdjbh2.Text)).Append("'")
            End If

            If cmbck.Text <> "所有仓库" Then
                SqlStr.Append(" and  [仓库]='").Append(Sql_Text(cmbck.Text)).Append("'")
            End If

            If Me.cmbywy.Text <> "" Then
                SqlStr.Append(" and  [业务员]='").Append(Sql_Text(cmbywy.Text)).Append("'")
            End If
            If Me.cmbdjbz.Text <> "" Then
                SqlStr.Append(" and  [单据备注] like '%" & Sql_Text(Me.cmbdjbz.Text) & "%'")
            End If
            If Me.txthykh.Text <> "" Then
                SqlStr.Append(" and  会员卡号 = '" & Sql_Text(Me.txthykh.Text) & "'")
            End If
            If Me.cmbgh.Text <> "" Then
                SqlStr.Append(" and  工号 = '" & Sql_Text(Me.cmbgh.Text) & "'")
            End If
            If Me.cmbStoreName.Text <> "" And Me.cmbStoreName.Text <> "所有门店" Then
                SqlStr.Append(" and  门店名称 = '" & Sql_Text(Me.cmbStoreName.Text) & "'")
            End If
            If Me.cmbjqbh.Text <> "" Then
                SqlStr.Append(" and  机器编号 = '" & Sql_Text(Me.cmbjqbh.Text) & "'")
            End If

            If panjszt.Visible = True Then
                If chkjszt_jq.Checked = False Or chkjszt_qk.Checked = False Then
                    If chkjszt_jq.Checked = True Then
                        SqlStr.Append(" and [欠款]=false")
                    End If
                    If chkjszt_qk.Checked = True Then
                        SqlStr.Append(" and [欠款]=true")
                    End If
                End If
            End If
            If Me.chkzt_sale.Checked = False Or Me.chkzt_TH.Checked = False Then
                If chkzt_sale.Checked = True Then
                    SqlStr.Append(" and  [退货]='销售'")
                End If
                If chkzt_TH.Checked = True Then
                    SqlStr.Append(" and  [退货]='退货'")
                End If
            End If

            ' Here the product condition goes through two levels: product codes matching it in
            ' 新商品信息, then documents containing those codes. An outside string therefore has to be
            ' valid against 新商品信息 alone, while in detail mode mx columns are also available.
            Select Case Find_Type.ToLower
                Case "sql"
                    If Find_SP_Window_FLag = True Then
                        Find_SP_ExtSqlStr = UC_find_windows_sp1.Get_SQLstr(Me.cmbStoreName.Text, cmbck.Text)
                    End If
                Case "outform_in_sqlstr"
                    Find_SP_ExtSqlStr = Outform_in_Sqlstr
            End Select
            If Find_SP_ExtSqlStr <> "" Then
                Dim sp_sqlstr As String = "select [商品编号] from [新商品信息] where " & Find_SP_ExtSqlStr
                Dim str As String() = {"select [单据编号] from ", mx_tablename, " where [商品编号] in (", sp_sqlstr, ")"}
                Dim _sqlstr As String = String.Concat(str)

                SqlStr.Append(" and [单据编号] in (" & _sqlstr & ")")

            End If

            '颜色尺码----
            If Find_SP_Window_FLag AndAlso (UC_find_windows_sp1.Cmbys.Text <> "" Or UC_find_windows_sp1.cmbcm.Text <> "") Then
                Dim table_Ext_fg_Sqlstr As String = "select [单据编号] from " & mx_tablename

                If UC_find_windows_sp1.Cmbys.Text <> "" And UC_find_windows_sp1.cmbcm.Text <> "" Then
                    Dim str As String() = {table_Ext_fg_Sqlstr, " where 颜色 ='", Sql_Text(UC_find_windows_sp1.Cmbys.Text), "' and 尺码='", Sql_Text(UC_find_windows_sp1.cmbcm.Text), "'"}
                    table_Ext_fg_Sqlstr = String.Concat(str)
                Else
                    If UC_find_windows_sp1.Cmbys.Text <> "" Then
                        table_Ext_fg_Sqlstr = table_Ext_fg_Sqlstr & " where 颜色 ='" & Sql_Text(UC_find_windows_sp1.Cmbys.Text) & "'"
                    End If
                    If UC_find_windows_sp1.cmbcm.Text <> "" Then
                        table_Ext_fg_Sqlstr = table_Ext_fg_Sqlstr & " where 尺码='" & Sql_Text(UC_find_windows_sp1.cmbcm.Text) & "'"
                    End If
                End If
                SqlStr.Append(" and [单据编号] in (" & table_Ext_fg_Sqlstr & ")")
            End If

            '供应商---
            If Find_SP_Window_FLag = True And Me.Uc_Gys1.GetBh() <> "" Then
                Dim sp_sqlstr As String = "select [商品编号] from [wj进货单价] where 供应商编号='" & Sql_Text(Me.Uc_Gys1.GetBh) & "'"
                Dim str As String() = {"select [单据编号] from ", mx_tablename, " where [商品编号] in (", sp_sqlstr, ")"}
                Dim _sqlstr As String = String.Concat(str)

                SqlStr.Append(" and [单据编号] in (" & _sqlstr & ")")
            End If

            '活动----
            If Me.cmbhdname.Text <> "" Or Me.cmbhdtype.Text <> "" Then
                Dim _sqlstr As String = "select [单据编号] from " & mx_tablename
                If Me.cmbhdname.Text <> "" Then
                    _sqlstr = _sqlstr & IIf(_sqlstr.IndexOf("where") > 0, " and ", " where ") & " [活动名称] ='" & Sql_Text(Me.cmbhdname.Text) & "'"
                End If
                If Me.cmbhdtype.Text <> "" Then
                    _sqlstr = _sqlstr & IIf(_sqlstr.IndexOf("where") > 0, " and ", " where ") & " [活动类型] ='" & Sql_Text(Me.cmbhdtype.Text) & "'"
                End If


                SqlStr.Append(" and [单据编号] in (" & _sqlstr & ")")
            End If

            SqlStr.Append(" order by [单据编号]")
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")

            CNmain.RunSql(SqlStr.ToString, _OleDbDataReader)

            Me.Dt = New DataTable
            Me.DGV.DataSource = Nothing
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = _OleDbDataReader
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Me.Get_Tab_Dgv_Name
            CLass_Dgv.OC_SQLreader_fill_DT()
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()

            CLass_Dgv.Set_Dgv_djzt_ThDJ_Color("退货")
            Call Check_Qx()
        Catch ex As Exception
            MsgBox("查找零售单出错！" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(_OleDbDataReader) Then _OleDbDataReader.Close()
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub
    ''' <summary>
    ''' 查询商品颜色尺码统计
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Find_sp_tjyscm(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        ' Groups detail lines by product, colour and size with summed quantity and amount, after
        ' applying the date, header, colour/size and activity filters. An outer query then joins
        ' product data and applies the product condition and the supplier filter to the grouped
        ' rows.
        Me.btndisp_kcsl.Visible = True
        Dim _OleDbDataReader As OleDb.OleDbDataReader = Nothing
        Dim Sumcol_Text As String = "商品名称"
        Dim hjcols() As String = {"数量", "金额"}
        Dim Find_SP_ExtSqlStr As String = ""

        Me.Cursor = Cursors.WaitCursor

        Try
            Dim zb_tablename As String = ""
            Dim mx_tablename As String = ""
            zb_tablename = "[零售总表]"
            mx_tablename = "[零售明细表]"

            SqlStr = New System.Text.StringBuilder
            ' Only quantity and amount are aggregated, which is why hjcols lists just those two.
            SqlStr.Append("select djmx.商品编号,djmx.颜色,djmx.尺码,SUM(djmx.数量) AS 数量,SUM(djmx.金额) AS 金额  ")

            SqlStr.Append(" from  ").Append(mx_tablename).Append("  djmx").Append(" left join ").Append(zb_tablename).Append(" dj on [djmx].[单据编号]=[dj].[单据编号]")
            SqlStr.Append(" where dj.[日期] between ###").Append(DTPrq1.Value.ToString(OC_format_DateTime)).Append("### and ###").Append(DTPrq2.Value.ToString(OC_format_DateTime)).Append("###")
            '添加右键编辑时，这里如果从第一、第二式编号那设置都为空了，所有要加这个条件
            If Me.Txtdjbh1.Text <> "" And Me.Txtdjbh2.Text = "" Then
                SqlStr.Append(" and djmx.[单据编号] like '%").Append(Sql_Text(Me.Txtdjbh1.Text)).Append("%'")
            End If
            If Me.Txtdjbh1.Text = "" And Me.Txtdjbh2.Text <> "" Then
                SqlStr.Append(" and djmx.[单据编号] like '%").Append(Sql_Text(Me.Txtdjbh2.Text)).Append("%'")
            End If
            If Me.Txtdjbh1.Text <> "" And Me.Txtdjbh2.Text <> "" Then
                SqlStr.Append(" and djmx.[单据编号] >= '").Append(Sql_Text(Me.Txtdjbh1.Text)).Append("' and djmx.单据编号 <='").Append(Sql_Text(Me.Txtdjbh2.Text)).Append("'")
            End If
            If cmbck.Text <> "所有仓库" Then
                SqlStr.Append(" and dj.[仓库]='").Append(Sql_Text(cmbck.Text)).Append("'")
            End If

            If Me.cmbywy.Text <> "" Then
                SqlStr.Append(" and dj.[业务员]='").Append(Sql_Text(cmbywy.Text)).Append("'")
            End If
            If Me.cmbdjbz.Text <> "" Then
                SqlStr.Append(" and dj.[单据备注] like '%" & Sql_Text(Me.cmbdjbz.Text) & "%'")
            End If
            If Me.txthykh.Text <> "" Then
                SqlStr.Append(" and 会员卡号 = '" & Sql_Text(Me.txthykh.Text) & "'")
            End If
            If Me.cmbgh.Text <> "" Then
                SqlStr.Append(" and 工号 = '" & Sql_Text(Me.cmbgh.Text) & "'")
            End If
            If Me.cmbStoreName.Text <> "" And Me.cmbStoreName.Text <> "所有门店" Then
                SqlStr.Append(" and 门店名称 = '" & Sql_Text(Me.cmbStoreName.Text) & "'")
            End If
            If Me.cmbjqbh.Text <> "" Then
                SqlStr.Append(" and  机器编号 = '" & Sql_Text(Me.cmbjqbh.Text) & "'")
            End If

            ' The WHERE already exists from the date range, so each colour and size condition is
            ' appended directly with " and ".
            If Find_SP_Window_FLag AndAlso (UC_find_windows_sp1.Cmbys.Text <> "" Or UC_find_windows_sp1.cmbcm.Text <> "") Then
                If UC_find_windows_sp1.Cmbys.Text <> "" Then
                    SqlStr.Append(" and djmx.颜色 ='" & Sql_Text(UC_find_windows_sp1.Cmbys.Text) & "'")
                End If
                If UC_find_windows_sp1.cmbcm.Text <> "" Then
                    SqlStr.Append(" and djmx.尺码 ='" & Sql_Text(UC_find_windows_sp1.cmbcm.Text) & "'")
                End If
            End If
            If Me.cmbhdname.Text <> "" Then
                SqlStr.Append(" and 活动名称 ='" & Sql_Text(Me.cmbhdname.Text) & "'")
            End If

            If Me.cmbhdtype.Text <> "" Then
                SqlStr.Append(" and 活动类型 ='" & Sql_Text(Me.cmbhdtype.Text) & "'")
            End If

            If panjszt.Visible = True Then
                If chkjszt_jq.Checked = False Or chkjszt_qk.Checked = False Then
                    If chkjszt_jq.Checked = True Then
                        SqlStr.Append(" and dj.[欠款]=false")
                    End If
                    If chkjszt_qk.Checked = True Then
                        SqlStr.Append(" and dj.[欠款]=true")
                    End If
                End If
            End If
            If Me.chkzt_sale.Checked = False Or Me.chkzt_TH.Checked = False Then
                If chkzt_sale.Checked = True Then
                    SqlStr.Append(" and dj.[退货]='销售'")
                End If
                If chkzt_TH.Checked = True Then
                    SqlStr.Append(" and dj.[退货]='退货'")
                End If
            End If

            ' For example, two lines with the same product, colour and size and quantities 2 and 3
            ' become one row with 数量 5.
            SqlStr.Append(" GROUP by [djmx].[商品编号],[djmx].颜色,[djmx].尺码  ")

            ' The grouped query becomes the derived table mx, so mx.数量 and mx.金额 are the SUM
            ' aliases.
            Dim djmx_sqlstr As String = "select mx.商品编号,新商品信息.[条形码],新商品信息.[商品名称],新商品信息.[类别],新商品信息.[单位],mx.颜色,mx.尺码,mx.数量,mx.金额 " & _
            " from (" & SqlStr.ToString & ")   mx left join 新商品信息 on mx.商品编号=新商品信息.商品编号"

            Select Case Find_Type.ToLower
                Case "sql"
                    If Find_SP_Window_FLag = True Then
                        Find_SP_ExtSqlStr = UC_find_windows_sp1.Get_SQLstr(Me.cmbStoreName.Text, cmbck.Text)
                    End If
                Case "outform_in_sqlstr"
                    Find_SP_ExtSqlStr = Outform_in_Sqlstr
            End Select
            ' The product condition opens the WHERE. The supplier filter then picks " and " or "
            ' where " by testing Find_SP_ExtSqlStr, since there is no Have_Where_Flag here.
            If Find_SP_ExtSqlStr <> "" Then
                djmx_sqlstr = djmx_sqlstr & " where (" & Find_SP_ExtSqlStr & ")"
            End If
            '供应商---
            If Find_SP_Window_FLag = True And Me.Uc_Gys1.GetBh() <> "" Then
                Dim sp_sqlstr As String = "select [商品编号] from [wj进货单价] where 供应商编号='" & Sql_Text(Me.Uc_Gys1.GetBh) & "'"
                djmx_sqlstr = djmx_sqlstr & IIf(Find_SP_ExtSqlStr <> "", " and ", " where ") & " mx.[商品编号] in (" & sp_sqlstr & ")"
            End If
            ' Ordered by product code only, with no order given for colour or size.
            djmx_sqlstr = djmx_sqlstr & " order by mx.[商品编号]"

            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(djmx_sqlstr, _OleDbDataReader)
            ' Unlike the document layouts, no Set_Dgv_djzt_ThDJ_Color call follows, and the
            ' grouped result has no 退货 column.
            Me.DGV.DataSource = Nothing
            Me.Dt = New DataTable
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = _OleDbDataReader
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Me.Get_Tab_Dgv_Name
            CLass_Dgv.OC_SQLreader_fill_DT()
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
            Call Check_Qx()
        Catch ex As Exception
            MsgBox("查找单据出错！" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(_OleDbDataReader) Then _OleDbDataReader.Close()
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub

    ''' <summary>
    ''' 查询商品汇总
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Find_sp_tjsp(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        ' Same structure as Find_sp_tjyscm, but grouped by product only. A colour or size filter
        ' still restricts the lines before grouping without splitting the totals. btndisp_kcsl
        ' stays hidden because the result has no 颜色 or 尺码 columns.
        Dim _OleDbDataReader As OleDb.OleDbDataReader = Nothing
        Dim Sumcol_Text As String = "商品名称"
        Dim hjcols() As String = {"数量", "金额"}
        Dim Find_SP_ExtSqlStr As String = ""

        Me.Cursor = Cursors.WaitCursor

        Try
            Dim zb_tablename As String = ""
            Dim mx_tablename As String = ""
            zb_tablename = "[零售总表]"
            mx_tablename = "[零售明细表]"

            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select djmx.商品编号,SUM(djmx.数量) AS 数量,SUM(djmx.金额) AS 金额  ")

            SqlStr.Append(" from  ").Append(mx_tablename).Append("  djmx").Append(" left join ").Append(zb_tablename).Append(" dj on [djmx].[单据编号]=[dj].[单据编号]")
            SqlStr.Append(" where dj.[日期] between ###").Append(DTPrq1.Value.ToString(OC_format_DateTime)).Append("### and ###").Append(DTPrq2.Value.ToString(OC_format_DateTime)).Append("###")
            '添加右键编辑时，这里如果从第一、第二式编号那设置都为空了，所有要加这个条件
            If Me.Txtdjbh1.Text <> "" And Me.Txtdjbh2.Text = "" Then
                SqlStr.Append(" and djmx.[单据编号] like '%").Append(Sql_Text(Me.Txtdjbh1.Text)).Append("%'")
            End If
            If Me.Txtdjbh1.Text = "" And Me.Txtdjbh2.Text <> "" Then
                SqlStr.Append(" and djmx.[单据编号] like '%").Append(Sql_Text(Me.Txtdjbh2.Text)).Append("%'")
            End If
            If Me.Txtdjbh1.Text <> "" And Me.Txtdjbh2.Text <> "" Then
                SqlStr.Append(" and djmx.[单据编号] >= '").Append(Sql_Text(Me.Txtdjbh1.Text)).Append("' and djmx.单据编号 <='").Append(Sql_Text(Me.Txtdjbh2.Text)).Append("'")
            End If
            If cmbck.Text <> "所有仓库" Then
                SqlStr.Append(" and dj.[仓库]='").Append(Sql_Text(cmbck.Text)).Append("'")
            End If

            If Me.cmbywy.Text <> "" Then
                SqlStr.Append(" and dj.[业务员]='").Append(Sql_Text(cmbywy.Text)).Append("'")
            End If
            If Me.cmbdjbz.Text <> "" Then
                SqlStr.Append(" and dj.[单据备注] like '%" & Sql_Text(Me.cmbdjbz.Text) & "%'")
            End If
            If Me.txthykh.Text <> "" Then
                SqlStr.Append(" and 会员卡号 = '" & Sql_Text(Me.txthykh.Text) & "'")
            End If
            If Me.cmbgh.Text <> "" Then
                SqlStr.Append(" and 工号 = '" & Sql_Text(Me.cmbgh.Text) & "'")
            End If
            If Me.cmbStoreName.Text <> "" And Me.cmbStoreName.Text <> "所有门店" Then
                SqlStr.Append(" and 门店名称 = '" & Sql_Text(Me.cmbStoreName.Text) & "'")
            End If
            If Me.cmbjqbh.Text <> "" Then
                SqlStr.Append(" and  机器编号 = '" & Sql_Text(Me.cmbjqbh.Text) & "'")
            End If

            If Find_SP_Window_FLag AndAlso (UC_find_windows_sp1.Cmbys.Text <> "" Or UC_find_windows_sp1.cmbcm.Text <> "") Then
                If UC_find_windows_sp1.Cmbys.Text <> "" Then
                    SqlStr.Append(" and djmx.颜色 ='" & Sql_Text(UC_find_windows_sp1.Cmbys.Text) & "'")
                End If
                If UC_find_windows_sp1.cmbcm.Text <> "" Then
                    SqlStr.Append(" and djmx.尺码 ='" & Sql_Text(UC_find_windows_sp1.cmbcm.Text) & "'")
                End If
            End If
            If Me.cmbhdname.Text <> "" Then
                SqlStr.Append(" and 活动名称 ='" & Sql_Text(Me.cmbhdname.Text) & "'")
            End If

            If Me.cmbhdtype.Text <> "" Then
                SqlStr.Append(" and 活动类型 ='" & Sql_Text(Me.cmbhdtype.Text) & "'")
            End If

            If panjszt.Visible = True Then
                If chkjszt_jq.Checked = False Or chkjszt_qk.Checked = False Then
                    If chkjszt_jq.Checked = True Then
                        SqlStr.Append(" and dj.[欠款]=false")
                    End If
                    If chkjszt_qk.Checked = True Then
                        SqlStr.Append(" and dj.[欠款]=true")
                    End If
                End If
            End If
            If Me.chkzt_sale.Checked = False Or Me.chkzt_TH.Checked = False Then
                If chkzt_sale.Checked = True Then
                    SqlStr.Append(" and dj.[退货]='销售'")
                End If
                If chkzt_TH.Checked = True Then
                    SqlStr.Append(" and dj.[退货]='退货'")
                End If
            End If

            ' For example, one product sold in two colours with quantities 1 and 4 yields a single
            ' row with 数量 5.
            SqlStr.Append(" GROUP by [djmx].[商品编号]  ")

            Dim djmx_sqlstr As String = "select mx.商品编号,新商品信息.[条形码],新商品信息.[商品名称],新商品信息.[类别],新商品信息.[单位],mx.数量,mx.金额 " & _
            " from (" & SqlStr.ToString & ")   mx left join 新商品信息 on mx.商品编号=新商品信息.商品编号"

            Select Case Find_Type.ToLower
                Case "sql"
                    If Find_SP_Window_FLag = True Then
                        Find_SP_ExtSqlStr = UC_find_windows_sp1.Get_SQLstr(Me.cmbStoreName.Text, cmbck.Text)
                    End If
                Case "outform_in_sqlstr"
                    Find_SP_ExtSqlStr = Outform_in_Sqlstr
            End Select
            If Find_SP_ExtSqlStr <> "" Then
                djmx_sqlstr = djmx_sqlstr & " where (" & Find_SP_ExtSqlStr & ")"
            End If
            '供应商---
            If Find_SP_Window_FLag = True And Me.Uc_Gys1.GetBh() <> "" Then
                Dim sp_sqlstr As String = "select [商品编号] from [wj进货单价] where 供应商编号='" & Sql_Text(Me.Uc_Gys1.GetBh) & "'"
                djmx_sqlstr = djmx_sqlstr & IIf(Find_SP_ExtSqlStr <> "", " and ", " where ") & " mx.[商品编号] in (" & sp_sqlstr & ")"
            End If
            djmx_sqlstr = djmx_sqlstr & " order by mx.[商品编号]"

            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(djmx_sqlstr, _OleDbDataReader)
            Me.DGV.DataSource = Nothing
            Me.Dt = New DataTable
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = _OleDbDataReader
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Me.Get_Tab_Dgv_Name
            CLass_Dgv.OC_SQLreader_fill_DT()
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
            Call Check_Qx()
        Catch ex As Exception
            MsgBox("查找单据出错！" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(_OleDbDataReader) Then _OleDbDataReader.Close()
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub


    Private Sub Check_Qx()
        ' A single list covers the cost and margin columns of both the header layout (the 合计
        ' names) and the detail layouts, so the same call serves every search.
        Call Set_DGV_YgQx(Me.DGV, New String() {"合计毛利金额", "合计毛利率", "合计成本金额", "毛利金额", "毛利率", "成本金额", "成本单价"}, New String() {})
    End Sub

    Private Sub DGV_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        ' Sorting is delegated to CLass_Dgv, which holds the table of the most recent search.
        Call CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub


    Private Sub Btnclose_Click(sender As System.Object, e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub BtnDgvSet_Click(sender As System.Object, e As System.EventArgs) Handles BtnDgvSet.Click
        ' The menu gets the layout name of the current mode and opens at the mouse's screen
        ' position.
        Dim frmDgvMenu1 As New frmDgvMenu(Me, DGV, Me.Get_Tab_Dgv_Name, Nothing, Nothing)
        frmDgvMenu1.Left = MousePosition.X
        frmDgvMenu1.Top = MousePosition.Y
        frmDgvMenu1.ShowDialog()
        frmDgvMenu1.Dispose()
    End Sub

    Private Sub Optdispmode_dj_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Optdispmode_dj.CheckedChanged
        ' The Visible test keeps a search from running while the form is being built and loaded.
        ' CheckedChanged also fires on the button being unchecked, and the Checked test makes each
        ' switch search only once.
        If Me.Visible = True Then
            If Me.Optdispmode_dj.Checked = True Then
                Call Find_sp("sql")
            End If
        End If
    End Sub

    Private Sub Optdispmode_mx_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Optdispmode_mx.CheckedChanged
        If Me.Visible = True Then
            If Me.Optdispmode_mx.Checked = True Then
                Call Find_sp("sql")
            End If
        End If
    End Sub

    Private Sub Optdispmode_tjsp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Optdispmode_tjsp.CheckedChanged
        If Me.Visible = True Then
            If Me.Optdispmode_tjsp.Checked = True Then
                Call Find_sp("sql")
            End If
        End If
    End Sub
    Private Sub Optdispmode_tjyscm_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Optdispmode_tjyscm.CheckedChanged
        If Me.Visible = True Then
            If Me.Optdispmode_tjyscm.Checked = True Then
                Call Find_sp("sql")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the form's Name, the grid's Name and a mode suffix joined by dots. For example, a
    ''' form named "frmqt_find" in document mode gives "frmqt_find.DGV.单据". The colour/size layout
    ''' falls to Else and gets "".
    ''' </summary>
    Private Function Get_Tab_Dgv_Name() As String

        If Optdispmode_dj.Checked Then
            Return Me.Name & "." & DGV.Name & ".单据"
        ElseIf Optdispmode_mx.Checked Then
            Return Me.Name & "." & DGV.Name & ".明细"
        ElseIf Optdispmode_tjsp.Checked Then
            Return Me.Name & "." & DGV.Name & ".汇总"
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' 检查按键是否可以操作
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Check_Btn_Allow() As Boolean

        ' The two grouped layouts have no 单据编号 column, so selecting, viewing and double-clicking
        ' are refused there. Detail mode is allowed because each line carries its document number.
        If Me.Optdispmode_tjsp.Checked = True OrElse Me.Optdispmode_tjyscm.Checked = True Then
            MessageBox.Show("当前是在商品汇总方式，不可以做此项操作！")
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Only the document layout has the 欠款 and 合计金额 columns this reads.
    ''' </summary>
    Private Sub btnjsqkd_Click(sender As System.Object, e As System.EventArgs) Handles btnjsqkd.Click
        If Optdispmode_dj.Checked = False Then
            MessageBox.Show("请选择显示方式为【单据】，再做此项操作！")
            Exit Sub
        End If
        If Me.DGV.CurrentRow Is Nothing Then
            MessageBox.Show("请先选择表格中的行！")
            Exit Sub
        End If
        Dim Hykh As String = ""
        Dim Djbh() As String = {}
        Dim Hjje As Decimal = 0
        Dim i As Integer = -1
        Dim _flag As Boolean = False
        ' Stops one row before the last, so the final grid row is never collected. Selected rows
        ' with 欠款 True must all share one 会员卡号. For example, two selected debt rows of 50 and 30
        ' give two numbers in Djbh and Hjje 80.
        For _i As Integer = 0 To Me.DGV.Rows.Count - 2
            If Me.DGV.Rows(_i).Selected = True AndAlso Not IsNothing(Me.DGV.Rows(_i).Cells("欠款")) AndAlso Me.DGV.Rows(_i).Cells("欠款").Value = True Then
                If Hykh = "" Then
                    Hykh = DGV.Rows(_i).Cells("会员卡号").Value.ToString
                Else
                    ' Under Option Compare Text, card numbers differing only in letter case count
                    ' as the same member.
                    If Hykh <> DGV.Rows(_i).Cells("会员卡号").Value.ToString Then
                        MessageBox.Show("您一次只能选择一个相同会员的单据进行结算！")
                        Exit Sub
                    End If
                End If
                i = i + 1
                ReDim Preserve Djbh(i)
                Djbh(i) = DGV.Rows(_i).Cells("单据编号").Value.ToString
                Hjje = Hjje + DGV.Rows(_i).Cells("合计金额").Value
                _flag = True
            End If
        Next
        ' When no selected row qualified, it falls back to the current row. It checks for DBNull
        ' first, because that cell can be empty.
        If _flag = False Then
            If Not Me.DGV.CurrentRow.Cells("欠款").Value Is DBNull.Value Then
                If Me.DGV.CurrentRow.Cells("欠款").Value = True Then
                    Hykh = DGV.CurrentRow.Cells("会员卡号").Value.ToString
                    i = i + 1
                    ReDim Preserve Djbh(i)
                    Djbh(i) = DGV.CurrentRow.Cells("单据编号").Value.ToString
                    Hjje = Hjje + DGV.CurrentRow.Cells("合计金额").Value
                    _flag = True
                End If
            End If
        End If
        ' i still -1 means neither the selection nor the current row was an unpaid document.
        If i = -1 Then
            MessageBox.Show("您还没有选中欠款单据，请点击表格进行选择")

            Exit Sub
        End If
        ' Searching again shows the settled documents with their updated 欠款 value.
        If Me.LsQk_Js(Hykh, Hjje, Djbh) = True Then
            Call Find_sp("sql")
        End If
    End Sub

    ''' <summary>
    ''' Loads every header row with 欠款=true for the card and returns the numbers and the summed 合计金额
    ''' through the ByRef parameters. When there are no rows, or on error, it returns False with
    ''' Djbh set to Nothing and Hjje 0.
    ''' </summary>
    Private Function Get_All_Lsqk_Djbh(ByVal Hykh As String, ByRef Djbh() As String, ByRef Hjje As Decimal) As Boolean
        Dim _reader As OleDb.OleDbDataReader = Nothing
        Dim _i As Integer
        Try
            Hjje = 0


            If IsNothing(_reader) = False Then _reader.Close()
            CNmain.RunSql("select 单据编号,合计金额 from 零售总表 where 欠款=true and 会员卡号='" & Sql_Text(Hykh) & "'", _reader)
            If _reader.HasRows = False Then
                Hjje = 0
                Djbh = Nothing
                Return False
            End If
            _i = -1
            While _reader.Read
                _i = _i + 1
                ReDim Preserve Djbh(_i)
                Djbh(_i) = _reader.Item("单据编号")
                Hjje = Hjje + _reader.Item("合计金额")
            End While
            Return True
        Catch ex As Exception
            MessageBox.Show("得到会员所有未结清的单据编号数据失败！" & vbNewLine & ex.Message)
            Hjje = 0
            Djbh = Nothing
            Return False
        Finally
            If IsNothing(_reader) = False Then _reader.Close()
        End Try
    End Function

    ''' <summary>
    ''' Settles every outstanding document of the card at once. Returns False without opening a
    ''' dialog when none are found.
    ''' </summary>
    Public Function Lsqk_Js_ALL(ByVal Hykh As String) As Boolean
        Dim _Djbh() As String = {}
        Dim _Hjje As Decimal = 0
        If Me.Get_All_Lsqk_Djbh(Hykh, _Djbh, _Hjje) = False Then
            Return False
        End If
        Return Me.LsQk_Js(Hykh, _Hjje, _Djbh)
    End Function
    ''' <summary>
    ''' Shows the payment dialog for Hjje first, and a cancel returns False before any database
    ''' work. After OK, one transaction records each payment entry, deducts card payments, lowers
    ''' the member's outstanding total by Hjje and marks each document settled. A False from any
    ''' step jumps to RollBackAndRet, and an exception rolls back in Catch.
    ''' </summary>
    Private Function LsQk_Js(ByVal Hykh As String, ByVal Hjje As Decimal, ByVal Djbh() As String) As Boolean

        Dim _Class_hy As New Class_hy
        Dim frmqt_jywc1 As New frmqt_jywc(Nothing, Hjje, "")
        Try
            frmqt_jywc1.txtje1.Focus()
            If frmqt_jywc1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Else
                frmqt_jywc1.Dispose()
                Return False
            End If
        Catch ex As Exception
            frmqt_jywc1.Dispose()
            MessageBox.Show("结算失败！" & vbNewLine & ex.Message)
            Return False
        End Try
        CNmain.BeginTransaction()
        Try

            Dim Jsjl As _DJStruct_Crjjr = Nothing
            ' One record per entry in the dialog's Qtjs, each tagged "结清欠款" with the current
            ' operator, store and machine.
            For _i As Integer = 0 To frmqt_jywc1.Qtjs.GetUpperBound(0)
                If Crjjr_Add(New _DJStruct_Crjjr With {.DjType = YwDj_Type.Lsd, .DjType_djbh = "" _
                             , .gh = OC_Curr_Gh, .Hykh = Hykh, .je = frmqt_jywc1.Qtjs(_i).je, .StoreName = OC_Curr_StoreName _
                             , .Jsfs = frmqt_jywc1.Qtjs(_i).name, .Rq = Now, .Ywy = "", .Bz = "结清欠款", .Jqbh = OC_Curr_jqbh}) = False Then
                    GoTo RollBackAndRet
                End If
                If frmqt_jywc1.Qtjs(_i).name = "会员卡" Then
                    ' Deducts from the card number stored in the payment entry, which need not be
                    ' the debtor's Hykh.
                    If _Class_hy.Hy_knye_Add(frmqt_jywc1.Qtjs(_i).hykh, -frmqt_jywc1.Qtjs(_i).je) = False Then
                        GoTo RollBackAndRet
                    End If
                End If
            Next
            ' Lowers the member's outstanding amount by the total of the documents, not by the sum
            ' of the entries.
            If _Class_hy.Hy_LsWfQk_Add(Hykh, -Hjje) = False Then
                GoTo RollBackAndRet
            End If
            For _i As Integer = 0 To Djbh.GetUpperBound(0)
                ' Each document gets 客户给付 equal to its 合计金额 and 找零金额 0, using one UPDATE per
                ' number inside the same transaction.
                CNmain.RunSql("update 零售总表 set 欠款=false , 客户给付=合计金额 , 找零金额 = 0 where 单据编号='" & Sql_Text(Djbh(_i)) & "'")
            Next
            CNmain.Commit()
            Return True
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            CNmain.Rollback()
            MsgBox("结算失败！" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            ' Runs on success and failure alike. Leaving the Try through GoTo also runs this
            ' first, so by the time RollBackAndRet executes the dialog has already been disposed.
            If Not IsNothing(frmqt_jywc1) Then frmqt_jywc1.Dispose()
        End Try
        Exit Function
RollBackAndRet:
        ' Reached only by the GoTo jumps inside the Try, when a step returned False. It undoes
        ' everything written since BeginTransaction.
        CNmain.Rollback()
        If Not IsNothing(frmqt_jywc1) Then frmqt_jywc1.Close()
        Me.Cursor = Cursors.Default
        Return False
    End Function

    ''' <summary>
    ''' Handles both the button and a grid double-click. In "单选" state the visible button means
    ''' return a number and close with OK; otherwise the document is opened. Check_Btn_Allow first
    ''' blocks the grouped layouts.
    ''' </summary>
    Private Sub BtnSelect_djbh_Click(sender As System.Object, e As System.EventArgs) Handles BtnSelect_djbh.Click, DGV.DoubleClick
        If Check_Btn_Allow() = False Then
            Exit Sub
        End If
        If Me.BtnSelect_djbh.Visible = True Then
            If Ret_djbh() = True Then
                ' Setting DialogResult on a modal form closes it, and the caller then reads
                ' Select_djbh.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Else '查看单据
            Call btnlook_Click(DGV, e)
        End If

    End Sub

    Private Sub btnlook_Click(sender As System.Object, e As System.EventArgs) Handles btnlook.Click
        If Check_Btn_Allow() = False Then
            Exit Sub
        End If
        Dim djbh As String = ""
        If IsNothing(Me.DGV.CurrentRow) Then
            MsgBox("请先在表格中选择一行！")
            Exit Sub
        End If
        ' In detail mode the current row is a line, and its 单据编号 still names the whole document
        ' that is opened.
        djbh = Me.DGV.CurrentRow.Cells("单据编号").Value.ToString
        Call Look_YWDJ(YwDj_Type.Lsd, djbh, False, False)

    End Sub


    Private Function Ret_djbh() As Boolean

        ' Reset first, so a failed call leaves a single "" instead of an earlier selection.
        ReDim Select_djbh(0)
        Select_djbh(0) = ""
        If Me.DGV.CurrentRow Is Nothing Then
            MsgBox("请先选择表格中的记录！", MsgBoxStyle.Information)
            Return False

        End If
        ReDim Select_djbh(0)
        Select_djbh(0) = Me.DGV.Rows(Me.DGV.CurrentRow.Index).Cells("单据编号").Value.ToString
        ' A row whose 单据编号 is empty is refused like no row at all.
        If Select_djbh(0) = "" Then
            MsgBox("请先选择表格中的记录！", MsgBoxStyle.Information)
            Return False
        End If
        Return True
    End Function

    Private Sub btndisp_kcsl_Click(sender As System.Object, e As System.EventArgs) Handles btndisp_kcsl.Click
        Call disp_sp_ys_cm_kcsl()
    End Sub

    ''' <summary>
    ''' Adds a Decimal "库存" column to the bound table and fills each row from Get_SP_KCSL by
    ''' product, colour, size and the warehouse text at click time. It returns at once if the column
    ''' already exists, so repeat clicks make no new lookups. A new search builds a fresh table
    ''' without the column.
    ''' </summary>
    Private Sub disp_sp_ys_cm_kcsl()
        Dim _Class_sp As New Class_SP
        Dim Dt As New DataTable
        Dt = CType(Me.DGV.DataSource, DataTable)

        Dim _sp_bh As String
        Dim _DtRow As DataRow
        Dim _sp_kcsl As Decimal
        Dim _sp_ys, _sp_cm As String

        If Check_Dt_ColName_Exist_Flag(Dt, "库存") = True Then
            Exit Sub
        End If
        Dt.Columns.Add("库存", GetType(Decimal))

        For Each _DtRow In Dt.Rows
            _sp_bh = _DtRow.Item("商品编号").ToString
            _sp_ys = _DtRow.Item("颜色").ToString
            _sp_cm = _DtRow.Item("尺码").ToString
            _sp_kcsl = _Class_sp.Get_SP_KCSL(_sp_bh, _sp_ys, _sp_cm, cmbck.Text)
            _DtRow.Item("库存") = _sp_kcsl
        Next
        ' Rebinding makes the grid create the new column before it is aligned and sized.
        Me.DGV.DataSource = Dt
        Me.DGV.Columns.Item("库存").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.DGV.Columns.Item("库存").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DGV.Columns.Item("库存").Width = 80
    End Sub

    Private Sub DGV_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DGV.MouseUp
        ' Only the right button opens the grid menu, at the mouse's screen position.
        If e.Button = MouseButtons.Right Then
            Call proc_dgv_mouse_right(sender, e, MousePosition, "")
        End If
    End Sub


End Class
