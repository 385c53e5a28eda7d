' Loads product records from an OleDb database into class-level structures and answers
' single-value lookups about one product. SP_Read fills Spxx from the main product table and, when
' asked, rebuilds the Pfdj, Jhdj, KcTable, Storenamejg and Hyzk arrays from five related tables.
' The other functions run narrow queries for branch prices, a single column, the stop flag or a
' member-category discount. Every query builds its SQL text by splicing in the product code with
' single quotes doubled, runs through CNmain.RunSql, and reads through one reader variable that is
' closed before the next query and again in each Finally block. Most functions show errors in a
' message box and return a fallback value instead of rethrowing. Option Compare Text makes string
' comparisons in this file case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports WindowsApplication1.MyProg

Partial Public Class Class_SP

#Region "商品信息"

    ''' <summary>
    ''' 读取 新商品 到  Spxx 结构体
    ''' </summary>
    ''' <param name="Spbh">商品编号</param>
    ''' <param name="ExTab_flag">True-读取扩展表</param>
    ''' <returns>True-成功读取</returns>
    Public Function SP_Read(Spbh As String, ExTab_flag As Boolean) As Boolean
        ' Reader is the OleDb type while RunSql hands back an IDataReader; the assignment Reader =
        ' TReader converts it, and any failure there lands in the Catch.
        Dim Reader As OleDbDataReader
        Dim TReader As IDataReader
        Dim ex As Exception

        '清除数据
        SP_Init(Spxx)

        ' Spxx has already been reset at this point, so an empty code returns False and leaves a
        ' cleared record behind.
        If Spbh = "" Then
            Return False
        End If

        Reader = Nothing
        Try
            ' Doubling each single quote keeps the code inside the SQL string literal, so a code
            ' such as A'1 becomes 'A''1'. RunSql is expected to fill TReader with the open result.
            CNmain.RunSql("select * from [新商品信息] where [商品编号]='" & Replace(Spbh, "'", "''") & "'", TReader)
            Reader = TReader
            If Reader.HasRows = False Then
                Return False
            End If
            ' Only the first matching row is read; any further rows with the same code are
            ' ignored.
            Reader.Read()

            Spxx.Spbh = OC_DbFiledVal_Ret_StrVal(Reader.Item("商品编号"))
            Spxx.Txm = OC_DbFiledVal_Ret_StrVal(Reader.Item("条形码"))
            Spxx.Spmc = OC_DbFiledVal_Ret_StrVal(Reader.Item("商品名称"))
            Spxx.Spmc_Py = OC_DbFiledVal_Ret_StrVal(Reader.Item("拼音编号"))
            Spxx.Hjh = OC_DbFiledVal_Ret_StrVal(Reader.Item("货架号"))
            Spxx.Lb = OC_DbFiledVal_Ret_StrVal(Reader.Item("类别"))
            Spxx.Cd = OC_DbFiledVal_Ret_StrVal(Reader.Item("产地"))
            Spxx.Pp = OC_DbFiledVal_Ret_StrVal(Reader.Item("品牌"))
            Spxx.SPjj = OC_DbFiledVal_Ret_StrVal(Reader.Item("商品简介"))
            Spxx.Pic_Path_Filename = OC_DbFiledVal_Ret_StrVal(Reader.Item("图片路径"))
            Spxx.Dw = OC_DbFiledVal_Ret_StrVal(Reader.Item("单位"))

            Spxx.Lsj = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("零售价"))
            Spxx.Lszk = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("零售折扣"))
            Spxx.ZdLszk = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("最低零售折扣"))
            Spxx.Pfj = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("批发价"))
            Spxx.Jhj = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("进货价"))
            Spxx.Zhjhj = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("最后进货价"))
            Spxx.Hyj = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("会员价"))
            Spxx.Cbj = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("成本单价"))

            Spxx.Kcsl = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("数量"))
            Spxx.KcXx = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("库存下限"))
            Spxx.KcSx = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("库存上限"))

            Spxx.Jj = OC_DbFiledVal_Ret_StrVal(Reader.Item("季节"))
            Spxx.Dpj = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("吊牌价"))

            ' The flag columns are read as integers, and any nonzero value counts as True, so 1 or
            ' -1 both set the flag.
            Spxx.Fdsp_Flag = OC_DbFiledVal_Ret_IntegetVal(Reader.Item("返点商品")) <> 0
            Spxx.Fdl = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("返点率"))

            Spxx.Jfsp_Flag = OC_DbFiledVal_Ret_IntegetVal(Reader.Item("积分商品")) <> 0

            Spxx.TotalSaleSL = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("总销售数量"))    '总销量
            Spxx.TotalJhSL = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("总进货数量"))      '总进货数量

            Spxx.Zhjhsj = OC_DbFiledVal_Ret_StrVal(Reader.Item("最后进货时间"))    '最后进货时间
            Spxx.Zhsalesj = OC_DbFiledVal_Ret_StrVal(Reader.Item("最后销售时间"))  '最后销售时间
            Spxx.Zhchgsj = OC_DbFiledVal_Ret_StrVal(Reader.Item("最后变更时间"))   '最后数据变更时间
            Spxx.Creatsj = OC_DbFiledVal_Ret_StrVal(Reader.Item("建档时间"))       '建档时间

            Spxx.Use_Flag = OC_DbFiledVal_Ret_IntegetVal(Reader.Item("使用")) <> 0
            Spxx.Del_Flag = OC_DbFiledVal_Ret_IntegetVal(Reader.Item("删除")) <> 0  '删除标记
            Spxx.Stop_Flag = OC_DbFiledVal_Ret_IntegetVal(Reader.Item("停用")) <> 0     '是否停用
            Spxx.Tjsp_Flag = OC_DbFiledVal_Ret_IntegetVal(Reader.Item("特价商品")) <> 0    '是否特价商品

            Spxx.Qtsx = OC_DbFiledVal_Ret_StrVal(Reader.Item("其它属性"))     '其它属性
            Spxx.Cmz = OC_DbFiledVal_Ret_StrVal(Reader.Item("尺码组"))    '尺码组
            Spxx.Ysz = OC_DbFiledVal_Ret_StrVal(Reader.Item("颜色组"))    '颜色组
            Spxx.Khao = OC_DbFiledVal_Ret_StrVal(Reader.Item("款号")) : Spxx.Ys = OC_DbFiledVal_Ret_StrVal(Reader.Item("颜色")) : Spxx.Cm = OC_DbFiledVal_Ret_StrVal(Reader.Item("尺码"))

            ' Each extension block replaces one shared array entirely, so arrays from a previous
            ' product never survive into this one.
            If ExTab_flag = True Then

                '读取商品批发价
                SqlStr = "select * from [wj批发单价] where [商品编号]='" & Replace(Spbh, "'", "''") & "' order by [id] "
                ' Reader here still holds the main-table result, which is known to have rows.
                If Reader.HasRows = False Then Return False
                CNmain.RunSql(SqlStr.ToString, TReader)
                Reader = TReader
                If Reader.HasRows = False Then
                    ' An empty result is kept as a one-element array whose Spbh is "", which
                    ' callers can test instead of checking for an empty array.
                    ReDim Pfdj(0)
                    Pfdj(0).Spbh = ""
                Else
                    N = 0
                    While Reader.Read = True
                        ' The array grows by one slot per row with ReDim Preserve, so N ends equal
                        ' to the number of rows and the highest index is N - 1.
                        ReDim Preserve Pfdj(N)
                        Pfdj(N).Spbh = Spbh                             '商品编号
                        Pfdj(N).Khbh = Reader.Item("客户编号")          '客户编号
                        Pfdj(N).Dj = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("单价"))                   '单价
                        Pfdj(N).Sl = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("数量"))                   '数量
                        Pfdj(N).Khspbh = OC_DbFiledVal_Ret_StrVal(Reader.Item("客户商品编号"))     '客户商品编号
                        Pfdj(N).Rq_Str = OC_DbFiledVal_Ret_StrVal(Reader.Item("日期"))
                        N = N + 1
                    End While
                End If

                '读取商品进货单价
                SqlStr = "select * from [wj进货单价] where [商品编号]='" & Replace(Spbh, "'", "''") & "' order by [id]"
                ' The previous reader is closed before the next query is run on the same
                ' connection, and the same step repeats before each later table.
                If IsNothing(Reader) = False Then Reader.Close()
                CNmain.RunSql(SqlStr.ToString, TReader)
                Reader = TReader
                If Reader.HasRows = False Then
                    ReDim Jhdj(0)
                    Jhdj(0).Spbh = ""
                Else
                    N = 0
                    While Reader.Read = True
                        ReDim Preserve Jhdj(N)
                        Jhdj(N).Spbh = Spbh                                         '商品编号
                        Jhdj(N).Gysbh = Reader.Item("供应商编号")                   '供应商编号
                        Jhdj(N).Dj = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("单价"))                               '单价
                        Jhdj(N).Sl = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("数量"))                              '数量
                        Jhdj(N).Rq_Str = OC_DbFiledVal_Ret_StrVal(Reader.Item("日期"))
                        N = N + 1
                    End While
                End If
                '读取商品颜色码表
                SqlStr = "select * from [spyscmb] where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
                If IsNothing(Reader) = False Then Reader.Close()
                CNmain.RunSql(SqlStr.ToString, TReader)
                Reader = TReader
                If Reader.HasRows = False Then
                    ReDim KcTable(0)
                    KcTable(0).Spbh = ""
                Else
                    N = 0
                    While Reader.Read = True
                        ReDim Preserve KcTable(N)
                        KcTable(N).Spbh = Spbh                                   '商品编号
                        KcTable(N).Ckname = Reader.Item("仓库")                   '仓库
                        KcTable(N).Ys = Reader.Item("颜色")                       '颜色
                        KcTable(N).Cm = Reader.Item("尺码")                       '尺码
                        ' A DBNull quantity is stored as 0, so a missing count reads as empty
                        ' stock rather than raising an error.
                        KcTable(N).Sl = IIf(IsDBNull(Reader.Item("数量")) = True, 0, Reader.Item("数量"))   '数量

                        N = N + 1
                    End While
                End If

                '读取商品在各个分店的货架号 和 零售价 和 零售折扣
                SqlStr = "select * from [分店价格表] where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
                If IsNothing(Reader) = False Then Reader.Close()
                CNmain.RunSql(SqlStr.ToString, TReader)
                Reader = TReader
                If Reader.HasRows = False Then
                    ReDim Storenamejg(0)
                    Storenamejg(0).Spbh = ""
                Else
                    N = 0
                    While Reader.Read = True
                        ReDim Preserve Storenamejg(N)
                        Storenamejg(N).Spbh = Spbh                              '商品编号
                        Storenamejg(N).StoreName = Reader.Item("门店名称")      '门店名称
                        Storenamejg(N).Lsj = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("零售价"))        '零售价
                        Storenamejg(N).Lszk = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("零售折扣"))     '零售折扣
                        ' The branch discount is clamped into the range 0 to 1: a stored 1.2
                        ' becomes 1 and -0.1 becomes 0.
                        If Storenamejg(N).Lszk < 0 Then Storenamejg(N).Lszk = 0
                        If Storenamejg(N).Lszk > 1 Then Storenamejg(N).Lszk = 1
                        Storenamejg(N).UseFlag_YesNo = OC_DbFiledVal_Ret_BooleanVal(Reader.Item("有效"))   '是否有效
                        Storenamejg(N).Hjh = OC_DbFiledVal_Ret_StrVal(Reader.Item("货架号"))            '货架号
                        Storenamejg(N).Hyj = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("会员价"))        '会员价

                        N = N + 1
                    End While
                End If

                '读取商品为各个会员类别的折扣
                SqlStr = "select * from [sp会员折扣] where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
                If IsNothing(Reader) = False Then Reader.Close()
                CNmain.RunSql(SqlStr.ToString, TReader)
                Reader = TReader
                If Reader.HasRows = False Then
                    ReDim Hyzk(0)
                    Hyzk(0).Spbh = ""
                Else
                    N = 0
                    While Reader.Read = True
                        ReDim Preserve Hyzk(N)
                        Hyzk(N).Spbh = Spbh                             '商品编号
                        Hyzk(N).Hylb = Reader.Item("会员类别")            '会员类别
                        ' A DBNull discount becomes 0 in the array.
                        Hyzk(N).Zk = IIf(IsDBNull(Reader.Item("折扣")) = True, 0, Reader.Item("折扣"))            '折扣
                        N = N + 1
                    End While
                End If

            End If

            ' True means the main record was found; empty extension tables still count as success
            ' and leave only their "" markers.
            Return True

        Catch ex
            ' Fields assigned before the error stay in Spxx and the arrays, so a False result can
            ' leave a partly filled record.
            MsgBox("读取商品信息出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            ' The Finally block runs after every Return inside the Try as well, so the last open
            ' reader is always closed.
            If IsNothing(Reader) = False Then Reader.Close()
        End Try

    End Function


    ''' <summary>
    ''' 读取指定 门店名称的零售价和零售折扣
    ''' </summary>
    Public Function SP_Read_LsjAndLszk(Spbh As String, StoreName As String, _
                        ByRef Ret_LSJ As Decimal, ByRef Ret_LSZK As Decimal, _
                        ByRef Ret_Hjh As String, ByRef Ret_Hyj As Decimal) As Boolean
        ' The four ByRef outputs are written only on a True result; when no row is found they keep
        ' whatever the caller passed in.
        Dim Reader As OleDbDataReader
        Dim TReader As IDataReader
        Dim ex As Exception

        Reader = Nothing
        Try
            '如果是 连锁的子店, 并且 启用分店管理, 那么就读取 分店价格表
            If LOA_Int_FDJG_Use = 1 And StoreName <> "" Then
                ' A branch row counts only if it matches both the product code and the store name
                ' and has 有效 set to true; an inactive branch price falls back to the main table.
                SqlStr = "select 零售价,零售折扣,货架号,会员价 from [分店价格表] where [商品编号]='" & Replace(Spbh, "'", "''") & "' and 门店名称='" & Replace(StoreName, "'", "''") & "' and 有效=true"
                If IsNothing(Reader) = False Then Reader.Close()
                CNmain.RunSql(SqlStr.ToString, TReader)
                Reader = TReader
                If Reader.HasRows = True Then
                    Reader.Read()
                    Ret_LSJ = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("零售价"))        '零售价
                    Ret_LSZK = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("零售折扣"))     '零售折扣
                    Ret_Hjh = OC_DbFiledVal_Ret_StrVal(Reader.Item("货架号"))
                    Ret_Hyj = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("会员价"))
                    ' A matching branch row wins completely, and the main product table is not
                    ' read at all.
                    Return True
                End If
            End If

            SqlStr = "select 零售价,零售折扣,货架号,会员价 from [新商品信息] where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
            ' If the branch query ran but returned no rows, its reader is still open here and must
            ' be closed before the fallback query.
            If IsNothing(Reader) = False Then Reader.Close()
            CNmain.RunSql(SqlStr.ToString, TReader)
            Reader = TReader
            ' False here means the product code does not exist in the main table either.
            If Reader.HasRows = False Then Return False

            Reader.Read()
            Ret_LSJ = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("零售价"))        '零售价
            Ret_LSZK = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("零售折扣"))     '零售折扣
            Ret_Hjh = OC_DbFiledVal_Ret_StrVal(Reader.Item("货架号"))
            Ret_Hyj = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("会员价"))
            Return True

        Catch ex
            MsgBox("读取商品零售价、零售折扣、货架号、会员价 出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If IsNothing(Reader) = False Then Reader.Close()
        End Try

    End Function


    ''' <summary>
    ''' 读取指定商品的指定字段值
    ''' </summary>
    ''' <param name="Spbh">商品编号</param>
    ''' <param name="Field_Name">字段名</param>
    ''' <returns>成功返回读取的值, 商品不存在返回 False, 值为空或出错返回 Nothing</returns>
    Public Function SP_Read_Val(Spbh As String, Field_Name As String) As Object
        ' The return value has three outcomes: the column value, a boxed False when no product
        ' matches, and Nothing for a DBNull value or any error.
        Dim Reader As OleDbDataReader
        Dim TReader As IDataReader
        Dim ex As Exception

        Reader = Nothing
        Try
            ' Any ] in the field name is removed so the name cannot close the bracketed column
            ' early; for example 停用 produces select [停用] from [新商品信息].
            SqlStr = "select [" & Replace(Field_Name, "]", "") & "] from [新商品信息] where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, TReader)
            Reader = TReader
            If Reader.HasRows = False Then
                Return False
            End If

            Reader.Read()
            ' The column is looked up by the original Field_Name, so a name that contained ] no
            ' longer matches the selected column and the lookup ends in the Catch.
            If IsDBNull(Reader.Item(Field_Name)) = True Then
                Return Nothing
            Else
                Return Reader.Item(Field_Name)
            End If

        Catch ex
            MsgBox("读取商品信息出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return Nothing
        Finally
            If IsNothing(Reader) = False Then Reader.Close()
        End Try

    End Function

    ''' <summary>
    ''' 读取商品的停用状态
    ''' </summary>
    ''' <param name="Prompt_Flag">True-如果停用, 那么弹出 </param>
    Public Function SP_Read_Stop_state(Spbh As String, Prompt_Flag As Boolean) As Boolean
        ' The result reads True for a stopped product, and any uncertainty counts as stopped.
        Dim vr As Object
        Dim ex As Exception

        Try
            vr = SP_Read_Val(Spbh, "停用")
            ' Nothing comes from SP_Read_Val for a DBNull column or a failed read, and both are
            ' treated as stopped.
            If vr Is Nothing = True Then Return True

            If CBool(vr) = True And Prompt_Flag = True Then
                MessageBox.Show("商品" & Spbh & " 已经停用！")
            End If
            ' A missing product makes SP_Read_Val return False, so an unknown code reports "not
            ' stopped" without any prompt.
            Return CBool(vr)

        Catch ex
            ' An error while converting the value with CBool also counts as stopped, and no
            ' message is shown.
            Return True
        End Try
    End Function

    ''' <summary>
    ''' 读取 全局因子之 商品会员类别折扣的折扣值
    ''' </summary>
    Public Function SP_Read_HyLB_ZK(Spbh As String, hylb As String) As Decimal
        ' A result of 1 means the full price applies: no row and a zero discount both give 1,
        ' while an error gives 0.
        Dim Reader As OleDbDataReader
        Dim TReader As IDataReader
        Dim ex As Exception

        Reader = Nothing
        Try
            SqlStr = "select 折扣 from [sp会员折扣] where [商品编号]='" & Replace(Spbh, "'", "''") & "' and 会员类别='" & Replace(hylb, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, TReader)
            Reader = TReader
            ' With no discount row for this product and member category, the multiplier 1 leaves
            ' the price unchanged.
            If Reader.HasRows = False Then
                Return 1
            End If

            Reader.Read()
            ' A stored 0 is treated as "not set" rather than free, so it also returns 1; a stored
            ' 0.85 is returned as 0.85.
            If OC_DbFiledVal_Ret_DecimalVal(Reader.Item("折扣")) = 0 Then Return 1

            Return OC_DbFiledVal_Ret_DecimalVal(Reader.Item("折扣"))

        Catch ex
            MsgBox("读取 sp会员折扣 出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            ' The error path returns 0, unlike the 1 used for missing data, so callers can tell a
            ' failed read apart from "no discount".
            Return 0
        Finally
            If IsNothing(Reader) = False Then Reader.Close()
        End Try
    End Function

#End Region

End Class
