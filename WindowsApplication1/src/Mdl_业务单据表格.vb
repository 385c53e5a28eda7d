' Builds the SQL used to look up products while a business document is being entered, and runs the
' dialogs that pick a product and then its colour, size and quantity. filed_SP_Get_SQLSTR combines
' the field list from Get_Select_fields, a grouped stock subquery and a mnemonic-code join, and
' uses OC_Get_find_sqlstr for non-exact matches; filed_SP_DR_ADD then copies one row of that
' result into a DataRow. Input enters through Spbh_BtnSelect or Spbh_TxtKeyDown. A mnemonic code
' is tried first, then Select_Simp_sp narrows the product code, and
' Select_YsCmSlDjZkHjhBz_From_Spbh collects the line details. Option Compare Text makes every
' string comparison below ignore case.
Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
Imports System.Text
Imports WindowsApplication1.Mdl_全局变量
Imports WindowsApplication1.Mdl_数据库相关

Module Mdl_业务单据表格
    ''' <summary>
    ''' Module-level builder shared by Get_Select_fields, filed_SP_Get_SQLSTR and Select_Simp_sp,
    ''' each of which replaces it with a new instance before building, so none of them may be relied
    ''' on to keep its contents across these calls.
    ''' </summary>
    Private SqlStr As New StringBuilder
    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a '...' literal, e.g. O'Neil becomes
    ''' O''Neil; every user value concatenated into SQL below passes through here or an equivalent
    ''' Replace.
    ''' </summary>
    Private Function Sql_Text(ByVal Val As String) As String
        Return Replace(Val, "'", "''")
    End Function
    ''' <summary>
    ''' Returns only the column list without a FROM clause, so callers must append the FROM and the
    ''' join. 商品编号 and 数量 are qualified with [新商品信息] because the joined stock subquery also exposes
    ''' 商品编号, and the stock total is aliased 总库存数.
    ''' </summary>
    Public Function Get_Select_fields() As String
        SqlStr = New StringBuilder
        SqlStr.Append("select [新商品信息].商品编号,条形码,商品名称,类别,单位,[货架号],[产地],品牌,其它属性 ,[新商品信息].[数量] as [总库存数],  [库存下限],[零售价],[零售折扣]")
        SqlStr.Append(",[最低零售折扣] ,[会员价],[批发价], [进货价],[最后进货价], [成本单价]")
        SqlStr.Append(",[返点商品],[返点率] ,[积分商品] ,[特价商品],[停用],季节,吊牌价,商品简介")
        Return SqlStr.ToString
    End Function
    ''' <summary>
    ''' Returns the lookup SQL for one product code. A left join adds 当前仓库库存, which is the stock
    ''' summed over the matching spyscmb rows, and a second left join adds 助记码 for the exact code,
    ''' colour and size. If Spbh is empty, no FROM or join is added, so only the field list and any
    ''' order clause are returned.
    ''' </summary>
    Public Function filed_SP_Get_SQLSTR(ByVal Ywlx As String, ByVal Spbh As String, ByVal Ys As String, ByVal Cm As String, ByVal Compare_Mode As String, Optional ByVal Ck_Kcsl_CkName As String = "", Optional ByVal OrderName As String = "") As String
        Dim SqlStr1 As String, Sqlstr2 As String
        SqlStr = New System.Text.StringBuilder
        SqlStr.Append(Get_Select_fields())
        If Spbh <> "" Then
            ' When the retail flag is set, the warehouse-specific block is skipped and the default
            ' block below is used instead. That block still adds the warehouse filter when a named
            ' warehouse is given, so both paths produce the same subquery for a named warehouse.
            If Ywlx = YwDj_Type.Lsd And LOC_Int_QTLS_Disp_Kcsl_ALLCK = 1 Then
                '完全屏蔽零售单的显示当前仓库库存，这样数据检索量会大大减少；
            Else
                ' The single-warehouse subquery is grouped. When colour or size is left empty,
                ' the matching stock rows are summed, so the product appears once with the
                ' warehouse total.
                If Ck_Kcsl_CkName <> "" And Ck_Kcsl_CkName <> "所有仓库" Then
                    '仓库专用
                    Sqlstr2 = "select 商品编号,sum(数量) as 合计数量 from spyscmb  where 商品编号='" & Sql_Text(Spbh) & "' and 仓库='" & Sql_Text(Ck_Kcsl_CkName) & "'"
                    ' Colour and size filters are added only when they are given, so an empty
                    ' colour or size widens the sum to every colour or size of the product.
                    If Ys <> "" Then
                        Sqlstr2 = Sqlstr2 & " and 颜色='" & Sql_Text(Ys) & "'"
                    End If
                    If Cm <> "" Then
                        Sqlstr2 = Sqlstr2 & " and 尺码='" & Sql_Text(Cm) & "'"
                    End If
                    Sqlstr2 = Sqlstr2 & " group by 商品编号 "
                    ' The stock column is appended before FROM so that it joins the field list,
                    ' and the left join keeps products that have no stock rows, with a null total.
                    SqlStr.Append(",ck.合计数量 as [当前仓库库存]")
                    SqlStr.Append(" from [新商品信息] left join (" & Sqlstr2 & ") as ck on 新商品信息.商品编号=ck.商品编号 ")
                    SqlStr.Append(" where ")
                    ' "=" matches the code exactly; any other mode hands the term to
                    ' OC_Get_find_sqlstr, which may match on barcode, name, pinyin or price as
                    ' configured.
                    If Compare_Mode = "=" Then
                        SqlStr.Append("  [新商品信息].商品编号='").Append(Sql_Text(Spbh)).Append("'")
                    Else
                        SqlStr.Append(OC_Get_find_sqlstr(Spbh))
                    End If
                    GoTo L1
                End If
            End If
            '所有仓库数据，默认
            Sqlstr2 = "select 商品编号,sum(数量) as 合计数量" _
                & "  from spyscmb  where 商品编号='" & Sql_Text(Spbh) & "'"
            ' Default path: with no warehouse, or with 所有仓库, the subquery sums the product's stock
            ' across all warehouses.
            If Ck_Kcsl_CkName <> "" And Ck_Kcsl_CkName <> "所有仓库" Then
                Sqlstr2 = Sqlstr2 & "  and 仓库='" & Sql_Text(Ck_Kcsl_CkName) & "'"
            End If
            If Ys <> "" Then
                Sqlstr2 = Sqlstr2 & " and 颜色='" & Sql_Text(Ys) & "'"
            End If
            If Cm <> "" Then
                Sqlstr2 = Sqlstr2 & " and 尺码='" & Sql_Text(Cm) & "'"
            End If
            Sqlstr2 = Sqlstr2 & " group by 商品编号 "
            SqlStr.Append(",ck.合计数量 as [当前仓库库存]")
            SqlStr.Append(" from [新商品信息] left join (" & Sqlstr2 & ") as ck on 新商品信息.商品编号=ck.商品编号 ")
            SqlStr.Append(" where ")
            If Compare_Mode = "=" Then
                SqlStr.Append("  [新商品信息].商品编号='").Append(Sql_Text(Spbh)).Append("'")
            Else
                SqlStr.Append(OC_Get_find_sqlstr(Spbh))
            End If
L1:
            '以下旨在添加助记码字段
            Sqlstr2 = "select  商品编号,[助记码]  from [spyscmzjm] where [商品编号]='" & Sql_Text(Spbh) & "'" _
                & " and 颜色='" & Sql_Text(Ys) & "'" _
                & " and 尺码='" & Sql_Text(Cm) & "'"
            ' The whole query is wrapped as spxx so the mnemonic join can be applied on top of it.
            ' Colour and size are compared exactly here even when empty, so Ys = "" only finds a
            ' mnemonic row whose 颜色 is ''.
            SqlStr1 = "select spxx.*,zjm.助记码 from (" & SqlStr.ToString & ") as spxx" _
                & " left join (" & Sqlstr2 & ") as zjm" _
                & " on spxx.商品编号 = zjm.商品编号 "
            SqlStr = New StringBuilder
            SqlStr.Append(SqlStr1)
        End If
        ' The order column is prefixed with spxx, matching the alias of the wrapped query.
        If OrderName <> "" Then
            SqlStr.Append(" order by ").Append("spxx." & OrderName)
        End If
        Return SqlStr.ToString
    End Function

    ''' <summary>
    ''' Builds an OR of the search conditions enabled by the LOC_Int_find_* settings, and each
    ''' *_mode setting chooses substring LIKE or exact match. With code search in LIKE mode and name
    ''' search in exact mode, "ab" gives "( [新商品信息].[商品编号] like '%ab%' or [新商品信息].[商品名称] = 'ab' )
    ''' and 停用 = false and 删除 = false". The local SqlStr shadows the module builder, so callers can
    ''' use this while building their own query.
    ''' </summary>
    Public Function OC_Get_find_sqlstr(ByVal Find_sqlstr As String) As String
        Dim SqlStr As StringBuilder
        Dim Find_Num As Decimal
        If Find_sqlstr = "" Then
            Return ""
        End If
        ' The term is normalised by OC_Str_Rules and then quote-escaped once, and every condition
        ' below reuses this escaped text.
        Find_sqlstr = Sql_Text(OC_Str_Rules(Find_sqlstr))
        SqlStr = New StringBuilder
        SqlStr.Append("")
        '只有当查询语句不为空的时候才进行以下程序，否则返回空值*************
        '设置查询语句的范围***************************************
        If LOC_Int_find_spbh <> 0 Then
            If SqlStr.ToString <> "" Then
                SqlStr.Append(" or ")
            End If
            If LOC_Int_find_spbh_mode <> 0 Then
                SqlStr.Append("[新商品信息].[商品编号] like '%").Append(Find_sqlstr).Append("%'")
            Else
                SqlStr.Append("[新商品信息].[商品编号]  =   '").Append(Find_sqlstr).Append("'")
            End If
        End If
        If LOC_Int_find_txm <> 0 Then
            If SqlStr.ToString <> "" Then
                SqlStr.Append(" or ")
            End If
            If LOC_Int_find_txm_mode <> 0 Then
                SqlStr.Append("[新商品信息].[条形码] like '%").Append(Find_sqlstr).Append("%'")
            Else
                ' Exact barcode mode also matches the term as a space-separated token, so a 条形码
                ' value of "111 222 333" is found by "222" at the start, middle or end of the
                ' list.
                SqlStr.Append("(")
                SqlStr.Append("[新商品信息].[条形码]  =   '").Append(Find_sqlstr).Append("'")
                SqlStr.Append(" or [新商品信息].[条形码]  like   '").Append(Find_sqlstr).Append(" %'")
                SqlStr.Append(" or [新商品信息].[条形码]  like   '% ").Append(Find_sqlstr).Append("'")
                SqlStr.Append(" or [新商品信息].[条形码]  like   '% ").Append(Find_sqlstr).Append(" %'")
                SqlStr.Append(")")
            End If
        End If
        If LOC_Int_find_name <> 0 Then
            If SqlStr.ToString <> "" Then
                SqlStr.Append(" or ")
            End If
            If LOC_Int_find_name_mode <> 0 Then
                SqlStr.Append("[新商品信息].[商品名称] like '%").Append(Find_sqlstr).Append("%'")
            Else
                SqlStr.Append("[新商品信息].[商品名称]  =   '").Append(Find_sqlstr).Append("'")
            End If
        End If
        If LOC_Int_find_py <> 0 Then
            If SqlStr.ToString <> "" Then
                SqlStr.Append(" or ")
            End If
            If LOC_Int_find_py_mode <> 0 Then
                SqlStr.Append("[新商品信息].[拼音编号] like '%").Append(Find_sqlstr).Append("%'")
            Else
                SqlStr.Append("[新商品信息].[拼音编号]  =   '").Append(Find_sqlstr).Append("'")
            End If
        End If
        ' Numeric terms can also match a price. Without store pricing this is 零售价 itself; with
        ' store pricing it is the product codes whose 零售价 in 分店价格表 for the current store equals
        ' the number.
        If IsNumeric(Find_sqlstr) Then
            Find_Num = Find_sqlstr
            If LOC_Int_find_Jg_lsj = 1 Then
                If LOA_Int_FDJG_Use = 0 Then
                    If SqlStr.ToString <> "" Then
                        SqlStr.Append(" or ")
                    End If
                    SqlStr.Append("[新商品信息].[零售价] = ").Append(Find_Num)
                Else
                    If SqlStr.ToString <> "" Then
                        SqlStr.Append(" or ")
                    End If
                    SqlStr.Append("[新商品信息].[商品编号] in (").Append("select 商品编号 from 分店价格表 where 门店名称='" & Sql_Text(OC_Curr_StoreName) & "' and 零售价=" & Find_Num).Append(")")
                End If
            End If
        End If
        ' The disabled and deleted filters are ANDed outside the parentheses so they apply to
        ' every OR branch. If no search option is enabled, "" is returned, the same as for an
        ' empty term.
        If SqlStr.ToString <> "" Then
            Return "( " & SqlStr.ToString & " ) and 停用 = false and 删除 = false"
        Else
            Return ""
        End If
    End Function
    '填充读取的SP数据至DataRow
    Public Sub filed_SP_DR_ADD(ByRef DR As DataRow, ByRef SQLrd As OleDbDataReader, ByVal row_xh As Integer, ByVal CK As String, Optional ByVal spjj_flag As Boolean = False)
        ' The reader must come from the wrapped query of filed_SP_Get_SQLSTR, because 助记码 and
        ' 当前仓库库存 are read from it and those columns only exist there.
        DR.Item("序号") = row_xh
        DR.Item("商品编号") = OC_DbFiledVal_Ret_StrVal(SQLrd("商品编号"))
        DR.Item("条形码") = OC_DbFiledVal_Ret_StrVal(SQLrd("条形码"))
        DR.Item("款式编码") = OC_DbFiledVal_Ret_StrVal(SQLrd("助记码"))
        DR.Item("商品名称") = OC_DbFiledVal_Ret_StrVal(SQLrd("商品名称"))
        DR.Item("类别") = OC_DbFiledVal_Ret_StrVal(SQLrd("类别"))
        DR.Item("单位") = OC_DbFiledVal_Ret_StrVal(SQLrd("单位"))
        DR.Item("产地") = OC_DbFiledVal_Ret_StrVal(SQLrd("产地"))
        DR.Item("品牌") = OC_DbFiledVal_Ret_StrVal(SQLrd("品牌"))
        DR.Item("季节") = OC_DbFiledVal_Ret_StrVal(SQLrd("季节"))
        DR.Item("吊牌价") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("吊牌价"))
        DR.Item("其它属性") = OC_DbFiledVal_Ret_StrVal(SQLrd("其它属性"))
        DR.Item("总库存数") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("总库存数"))
        DR.Item("库存下限") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("库存下限"))
        ' With store pricing, the retail price, discount, member price and shelf number are read
        ' per product for the current store through Class_SP, instead of from the product table
        ' columns.
        If LOA_Int_FDJG_Use = 1 Then
            Dim Lsj As Decimal = 0, Lszk As Decimal = 0, Hyj As Decimal = 0
            Dim HJH As String = ""
            Dim _Class_SP As New Class_SP
            _Class_SP.SP_Read_LsjAndLszk(SQLrd("商品编号"), OC_Curr_StoreName, Lsj, Lszk, HJH, Hyj)
            DR.Item("零售价") = Lsj
            DR.Item("零售折扣") = Lszk
            DR.Item("会员价") = Hyj
            DR.Item("货架号") = HJH
        Else
            DR.Item("零售价") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("零售价"))
            DR.Item("零售折扣") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("零售折扣"))
            DR.Item("会员价") = OC_DbFiledVal_Ret_StrVal(SQLrd("会员价"))
            DR.Item("货架号") = OC_DbFiledVal_Ret_StrVal(SQLrd("货架号"))
        End If
        DR.Item("最低零售折扣") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("最低零售折扣"))
        DR.Item("批发价") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("批发价"))
        DR.Item("进货价") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("进货价"))
        DR.Item("最后进货价") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("最后进货价"))
        DR.Item("成本单价") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("成本单价"))
        ' 商品简介 is written only on request, so the target table needs that column only when
        ' spjj_flag is True.
        If spjj_flag = True Then
            DR.Item("商品简介") = OC_DbFiledVal_Ret_StrVal(SQLrd("商品简介"))
        End If
        DR.Item("返点商品") = OC_DbFiledVal_Ret_BooleanVal(SQLrd("返点商品"))
        DR.Item("返点率") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("返点率"))
        DR.Item("积分商品") = OC_DbFiledVal_Ret_BooleanVal(SQLrd("积分商品"))
        DR.Item("特价商品") = OC_DbFiledVal_Ret_BooleanVal(SQLrd("特价商品"))
        DR.Item("当前仓库库存") = OC_DbFiledVal_Ret_DecimalVal(SQLrd("当前仓库库存"))
    End Sub
    '根据助记码获取SP信息
    Public Function From_Zjm_Get_SpbhYsCm(ByVal Zjm As String, ByRef Ret_Spbh As String, ByRef Ret_Ys As String, ByRef Ret_Cm As String) As Boolean
        ' Looks up a mnemonic code in spyscmzjm and returns the code, colour and size of the first
        ' matching row through the ByRef arguments. It returns False when there is no match or
        ' when the query fails, in which case a message box is shown, and the Finally block closes
        ' the reader on every path.
        Dim sqlrd As OleDbDataReader = Nothing
        Dim SqlStr As New StringBuilder
        Try
            SqlStr = New StringBuilder
            SqlStr.Append("Select 商品编号,颜色,尺码" _
            & " from spyscmzjm where 助记码='" & Replace(Zjm, "'", "''") & "'")
            If Not IsNothing(sqlrd) Then
                sqlrd.Close()
            End If
            CNmain.RunSql(SqlStr.ToString, sqlrd)
            If sqlrd.HasRows Then
                sqlrd.Read()
                Ret_Spbh = sqlrd.Item("商品编号")
                Ret_Ys = sqlrd.Item("颜色")
                Ret_Cm = sqlrd.Item("尺码")
                Return True
            Else
                Return False
            End If
        Catch _err As Exception
            MessageBox.Show("读取助记码的商品失败!" & vbCrLf & _err.Message)
            Return False
        Finally
            If Not IsNothing(sqlrd) Then
                sqlrd.Close()
            End If
        End Try
    End Function
    '进行查找获取符合条件的SP编号
    Public Function Select_Simp_sp(ByVal Ywlx As String, ByVal YSCM_Select_Mode As String, _
        ByVal spbh As String, ByVal CK As String, ByVal YW As String, _
        ByVal NoDisp_ZeroKC_Sp_Flag As Boolean, ByVal Compare_mode As String) As String()
        ' Returns Nothing for an empty term. Otherwise it returns either the single matching code,
        ' the codes picked in frmDoc_Find, Nothing when the user declines a large result, or
        ' {"无选择"} when the picker is cancelled.
        If spbh = "" Then
            Return Nothing
        End If
        Dim sqlrd As OleDbDataReader = Nothing
        SqlStr = New StringBuilder
        SqlStr.Append("select [商品编号]  ").Append(" from [新商品信息] where ")
        ' Only "like" goes through OC_Get_find_sqlstr; any other mode is treated as an exact
        ' product code match.
        If Compare_mode = "like" Then
            SqlStr.Append(OC_Get_find_sqlstr(spbh))
        Else
            SqlStr.Append(" [商品编号]='").Append(Sql_Text(spbh)).Append("'")
        End If
        ' For stock-reducing documents with the zero-stock filter on, settings 1 and 2 require
        ' nonzero stock in this warehouse, while any other setting checks the product's total 数量.
        If YW = "减少" Then
            If NoDisp_ZeroKC_Sp_Flag = True Then
                Select Case LOA_Int_xskcbztx
                    Case 1, 2
                        SqlStr.Append(" and 商品编号 in (select 商品编号 from spyscmb where 数量<>0 and 仓库='" & Sql_Text(CK) & "')")
                    Case Else
                        SqlStr.Append(" and 数量<>0")
                End Select
            End If
        End If
        If Not IsNothing(sqlrd) Then
            sqlrd.Close()
        End If
        CNmain.RunSql(SqlStr.ToString, sqlrd)
        If sqlrd.HasRows = False Then
            sqlrd.Close()
            Return Nothing
        Else
            Dim Rec_Index As Integer = 0
            Dim Ret_SP() As String = Nothing
            '将数据读取到数组，并且判断单据类型
            '如果是零售单则注意是否仅输入了一种商品
            While sqlrd.Read
                ' The loop only counts rows; Ret_SP is re-sized on each row, so it ends holding
                ' just the last code read, which is correct only when there is a single match.
                Rec_Index = Rec_Index + 1
                ReDim Ret_SP(0)
                Ret_SP(0) = OC_DbFiledVal_Ret_StrVal(sqlrd("商品编号"))
            End While
            sqlrd.Close()
            ' For these document types a single match is returned directly without opening the
            ' picker; with several matches, or for other types, the picker is shown.
            Select Case Ywlx
                Case YwDj_Type.Lsd, YwDj_Type.Lsthd, YwDj_Type.pf_cjtzd, YwDj_Type.Pf_ydd, YwDj_Type.Pf_zsd
                    If Rec_Index = 1 Then
                        Return Ret_SP
                    End If
                Case Else
            End Select
            ' The confirmation appears only when the threshold is at least 5 and is exceeded. With
            ' a threshold of 20, 35 matches prompt; with a threshold of 3, no prompt ever appears.
            If LOC_Int_Find_Doc_Max_Prompt_Num >= 5 And Rec_Index > LOC_Int_Find_Doc_Max_Prompt_Num Then
                SqlStr = New StringBuilder
                SqlStr.Append("符合条件匹配到的商品种数【" & Rec_Index.ToString & "】，您确认要继续吗？")
                SqlStr.Append(vbCrLf & vbCrLf & "建议录入更加详细的内容，以更加精确查找到商品；")
                SqlStr.Append(vbCrLf & "可以【系统设置】中调整提醒此窗口的商品数。")
                If MessageBox.Show(SqlStr.ToString, "检索商品过多", MessageBoxButtons.YesNo) = DialogResult.No Then
                    Return Nothing
                End If
            End If

            Dim Find_Doc As New frmDoc_Find
            If Find_Doc Is Nothing OrElse Find_Doc.IsDisposed Then
                Return Nothing
            End If
            Find_Doc.Set_Window_Work_State(YSCM_Select_Mode)
            Find_Doc.UC_Select_Ck1.Init_Val_Samp_CK(CK)
            SqlStr = New StringBuilder
            ' The picker always receives the OC_Get_find_sqlstr filter, even when Compare_mode was
            ' exact. The zero-stock clause is repeated here with the 新商品信息 prefix for the picker's
            ' own query.
            SqlStr.Append(OC_Get_find_sqlstr(spbh))
            If YW = "减少" Then
                If NoDisp_ZeroKC_Sp_Flag = True Then
                    Select Case LOA_Int_xskcbztx
                        Case 1, 2
                            SqlStr.Append(" and 新商品信息.商品编号 in (select 商品编号 from spyscmb where 数量<>0 and 仓库='" & Sql_Text(CK) & "')")
                        Case Else
                            SqlStr.Append(" and 新商品信息.数量<>0")
                    End Select
                End If
            End If
            Find_Doc.Set_Window_Findsql(SqlStr.ToString, True)
            Find_Doc.WindowState = FormWindowState.Normal
            ' Cancelling returns the {"无选择"} sentinel rather than Nothing, and Spbh_TxtKeyDown
            ' checks for both.
            If Find_Doc.ShowDialog = DialogResult.OK Then
                Return Find_Doc.Select_SP_2
            Else
                Return New String() {"无选择"}
            End If
        End If
    End Function

    '根据商品编号，显示颜色的具体信息，返回结构数组。
    Public Function Select_YsCmSlDjZkHjhBz_From_Spbh(ByVal _DjType As String, ByVal YSCM_Select_Mode As String, _
        ByVal _Dwbh As String, ByVal _Disp_mode As String, ByVal _spbh As String, ByVal _ck As String, _
        ByVal _Disp_Kcsl_Flag As Boolean, ByVal _Only_Disp_Have_Kcsl_Flag As Boolean, _
        ByVal _Allow_Edit_SL As Boolean, ByVal _Disp_Total_Flag As Boolean, ByVal _Th_flag As Boolean) As _Ret_Input_Val()
        ' Shows the colour, size and quantity form for one product and returns the shared
        ' Ret_Input_Val array. It returns Nothing on cancel or when the first entry has no product
        ' code.
        Dim Select_Fm As frmselect_ys_cm_sl_dj_zk
        Select_Fm = New frmselect_ys_cm_sl_dj_zk(_DjType, YSCM_Select_Mode, _Dwbh, _Disp_mode, _spbh, _ck, _
                                     _Disp_Kcsl_Flag, _Only_Disp_Have_Kcsl_Flag, _
                                     _Allow_Edit_SL, _Disp_Total_Flag, _Th_flag)
        Select_Fm.Set_Windows_state(_DjType)
        ' Retail shortcut: if the product has exactly one size and one colour, the entry is filled
        ' directly with quantity 1, price 0 and discount 1, and the form is never shown.
        If _DjType = YwDj_Type.Lsd Then
            Dim _ClassSP As New Class_SP
            Dim SpCMArray() As String = _ClassSP.Get_CMZ_Cmmc_From_Spbh(_spbh)
            Dim SpYSArray() As String = _ClassSP.Get_YSZ_Ysmc_From_Spbh(_spbh)
            If (Not IsNothing(SpCMArray)) And _
               (Not IsNothing(SpYSArray)) Then
                ' An upper bound of 0 means exactly one element, so both arrays must hold a single
                ' name for the shortcut to apply.
                If (SpCMArray.GetUpperBound(0) = 0) And _
                   (SpYSArray.GetUpperBound(0) = 0) Then
                    ReDim Ret_Input_Val(0)
                    Ret_Input_Val(0).spbh = _spbh
                    Ret_Input_Val(0).Ys = SpYSArray(0)
                    Ret_Input_Val(0).Cm = SpCMArray(0)
                    Ret_Input_Val(0).sl = 1
                    Ret_Input_Val(0).Dj = 0
                    Ret_Input_Val(0).Zk = 1
                    Ret_Input_Val(0).Bz = ""
                    GoTo L_Disp_SelectDoc_End
                End If
            End If
        End If
        ' The form was created even on the shortcut path, so both paths reach the Dispose at the
        ' label.
        If Select_Fm.ShowDialog <> DialogResult.OK Then
            Select_Fm.Dispose()
            Return Nothing
        End If
L_Disp_SelectDoc_End:
        Select_Fm.Dispose()
        ' The result is read from the shared Ret_Input_Val array, so the value returned is
        ' whatever that array holds after the shortcut or after the form closes.
        If Ret_Input_Val(0).spbh = "" Then
            Return Nothing
        Else
            Return Ret_Input_Val
        End If
    End Function

    Public Function Spbh_BtnSelect(ByVal DjType As String, ByVal Dwbh As String, ByVal Disp_Mode As String, _
        ByVal YSCM_Select_Mode As String, ByVal Yw As String, _
        ByVal FindStr As String, ByVal CkName As String, _
                                   ByVal _Disp_Kcsl_Flag As Boolean, _
            ByVal _Only_Disp_Have_Kcsl_Flag As Boolean, ByVal _Allow_Edit_SL As Boolean, _
            ByVal _Disp_Total_Flag As Boolean, ByVal _Th_Flag As Boolean) As _Ret_Input_Val()
        ' Opens the picker with no filter in single-select mode, takes the first chosen code and
        ' resolves it through Spbh_TxtKeyDown in exact mode; the FindStr argument is not used.
        Dim DOC_Find As New frmDoc_Find
        Dim RetStr As String
        DOC_Find.Set_Window_Work_State("单选")
        DOC_Find.WindowState = FormWindowState.Normal
        If DOC_Find.ShowDialog <> DialogResult.OK Then
            DOC_Find.Dispose()
            Return Nothing
        End If
        DOC_Find.Dispose()
        RetStr = DOC_Find.Select_SP_2(0)
        Return Spbh_TxtKeyDown(DjType, Dwbh, Disp_Mode, YSCM_Select_Mode, Yw, "=", RetStr, CkName, _
            _Disp_Kcsl_Flag, _Only_Disp_Have_Kcsl_Flag, _Allow_Edit_SL, _Disp_Total_Flag, _Th_Flag)
    End Function
    Public Function Spbh_TxtKeyDown(ByVal DjType As String, ByVal Dwbh As String, ByVal Disp_Mode As String, _
        ByVal YSCM_Select_Mode As String, ByVal Yw As String, _
        ByVal Find_Mode As String, ByVal FindStr As String, ByVal CkName As String, _
                                    ByVal _Disp_Kcsl_Flag As Boolean, _
            ByVal _Only_Disp_Have_Kcsl_Flag As Boolean, ByVal _Allow_Edit_SL As Boolean, _
            ByVal _Disp_Total_Flag As Boolean, ByVal _Th_Flag As Boolean) As _Ret_Input_Val()
        ' Resolves typed input to line entries: a mnemonic code first, then a product code
        ' (searched with "like" or taken as is), then the colour, size and quantity form.
        If FindStr = "" Then Return Nothing
        Dim SelectSpbh() As String = Nothing
        Dim Spbh As String = "", Ys As String = "", Cm As String = ""
        '优先处理助记码的情况
        If From_Zjm_Get_SpbhYsCm(FindStr, Spbh, Ys, Cm) Then
            ' A mnemonic already fixes code, colour and size, so a single entry with quantity 1,
            ' price 0 and discount 1 is returned without the selection form.
            Dim Ret_Zjm_Val(0) As _Ret_Input_Val
            Ret_Zjm_Val(0).spbh = Spbh
            Ret_Zjm_Val(0).Ys = Ys
            Ret_Zjm_Val(0).Cm = Cm
            Ret_Zjm_Val(0).sl = 1
            Ret_Zjm_Val(0).Dj = 0
            Ret_Zjm_Val(0).Zk = 1
            Ret_Zjm_Val(0).Bz = ""
            ' For Pf_zsd and Jh_zsd, the selection form is created only to read its Get_Dj price
            ' and is closed without being shown.
            Select Case DjType
                Case YwDj_Type.Pf_zsd, YwDj_Type.Jh_zsd
                    Dim Input_Fm As New frmselect_ys_cm_sl_dj_zk(DjType, "多选", Dwbh, "表格", Spbh, CkName, False, False, True, False, _Th_Flag)
                    Input_Fm.Set_Windows_state(DjType)
                    Ret_Zjm_Val(0).Dj = Input_Fm.Get_Dj
                    Input_Fm.Close()
            End Select
            Return Ret_Zjm_Val
        End If
        ' In exact mode the input is passed on as the code unchanged, without checking that the
        ' product exists.
        If Find_Mode = "like" Then
            SelectSpbh = Select_Simp_sp(DjType, "单选", FindStr, CkName, Yw, False, Find_Mode)
        Else
            ReDim SelectSpbh(0)
            SelectSpbh(0) = FindStr
        End If
        ' Nothing and the {"无选择"} sentinel from Select_Simp_sp both lead to the same not-found
        ' prompt, so cancelling the picker also shows that message.
        If IsNothing(SelectSpbh) OrElse SelectSpbh(0) = "无选择" Then
            Dim Fm_prmt As New frmprompt_nosp
            Fm_prmt.lbtext.Text = "查不到该商品，请检查编码输入是否有误!"
            Fm_prmt.ShowDialog()
            Return Nothing
        End If
        '赋值到Fm体
        Dim Ret_SpYsCmSl() As _Ret_Input_Val = Nothing
        ' The selection form receives the first chosen code only, even if the picker returned
        ' several.
        Ret_SpYsCmSl = Select_YsCmSlDjZkHjhBz_From_Spbh(DjType, YSCM_Select_Mode, Dwbh, Disp_Mode, SelectSpbh(0), CkName, _
                            _Disp_Kcsl_Flag, _Only_Disp_Have_Kcsl_Flag, _
                            _Allow_Edit_SL, _Disp_Total_Flag, _Th_Flag)
        If Ret_SpYsCmSl Is Nothing Then
            Return Nothing
        End If
        Return Ret_SpYsCmSl
    End Function
    '调用frmdoc_disp_yscm显示商品的描述信息，查询用
    Public Sub Disp_Doc_YsCm(ByVal Spbh As String, ByVal Ck As String)
        ' Null input is normalised to "" so the form's Spbh property never receives Nothing.
        If IsDBNull(Spbh) Then
            Spbh = ""
        End If
        If Spbh Is Nothing Then
            Spbh = ""
        End If
        ' An open window is reused, and its warehouse and product code are changed; a changed
        ' warehouse clears the product code first, so the same product is shown again.
        Dim Chck_Form = Check_WinForm_Open(frmdoc_disp_yscm.Name)
        If Not IsNothing(Chck_Form) Then
            Try
                If DirectCast(Chck_Form, frmdoc_disp_yscm).Ck <> Ck Then DirectCast(Chck_Form, frmdoc_disp_yscm).Spbh = ""
                DirectCast(Chck_Form, frmdoc_disp_yscm).Ck = Ck
                DirectCast(Chck_Form, frmdoc_disp_yscm).Spbh = Spbh
                DirectCast(Chck_Form, frmdoc_disp_yscm).TopMost = True
                ' If updating the reused window throws, the error is ignored and a new window is
                ' opened below.
                Return
            Catch ex As Exception
            End Try
        End If
        ' A new window opens at the mouse position. Ck is set before Spbh, the same order used
        ' when a window is reused.
        Dim Disp_Yscm_Doc As New frmdoc_disp_yscm
        Disp_Yscm_Doc.Location = Control.MousePosition
        Disp_Yscm_Doc.Show()
        Disp_Yscm_Doc.Ck = Ck
        Disp_Yscm_Doc.Spbh = Spbh
        Disp_Yscm_Doc.TopMost = True
    End Sub
End Module
