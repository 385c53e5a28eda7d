' Changes an existing product identified by its original number, writing the edited values held
' outside the method (Spxx, Zjm, Pfdj, Jhdj, Hyzk, Storenamejg) into the product table and its
' dependent tables. SP_Chg validates the data, rewrites the main row, then calls Zjm_Save,
' Khdj_Chg (which hands over to Khdj_Save) and Gysdj_Chg, replaces the member discounts and store
' prices, and renames the number across related tables when it changed. Except for grid entry, all
' of this runs in one transaction on CNmain, committed at the end or rolled back on failure. Text
' values pass through SqlTxt before being placed in SQL literals. With Option Compare Text, plain
' = and <> string comparisons here ignore case.
Option Compare Text

Imports WindowsApplication1.MyProg

Partial Public Class Class_SP

    ''' <summary>
    ''' 更改商品数据
    ''' </summary>
    ''' <param name="Sou_Spbh">要更改的商品的原始编码</param>
    Public Function SP_Chg(ByVal Sou_Spbh As String, ByVal Chg_Type As String, ByVal Prompt_Flag As Boolean) As Boolean
        ' An empty original number returns False at once, before any check or message.
        If Sou_Spbh = "" Then
            Return False
        End If

        '检查数据是否完整
        If Not Check_info() Then
            Return False
        End If

        ' Check_Zjm_Exist gets both the original number and the pending style codes in Zjm; a
        ' False result ends the change before any transaction is opened.
        If Not Check_Zjm_Exist(Sou_Spbh, Zjm) Then
            Return False
        End If

        ' The new number must be free only when it differs from the original, ignoring case.
        ' Example: original "ab01" and new "AB01" compare equal, so is_Exist_Spbh is not called
        ' for the new number.
        If Sou_Spbh.ToUpper <> Spxx.Spbh.ToUpper Then
            If is_Exist_Spbh(Spxx.Spbh) Then
                MsgBox("商品编号:" & Spxx.Spbh & " 已存在，增加失败！", MsgBoxStyle.Information)
                Return False
            End If
        End If

        ' The original row is checked again here because another user may have deleted or
        ' renumbered it since it was loaded.
        If Not is_Exist_Spbh(Sou_Spbh) Then
            MsgBox(Sou_Spbh & " 不存在,可能已被其它用户删除或修改，操作不成功！", MsgBoxStyle.Information)
            Return False
        End If


        Dim SqlDtr As OleDb.OleDbDataReader = Nothing

        ' Grid entry ("表格式录入更改商品") opens no transaction here, so every Commit and Rollback below
        ' is skipped for that type.
        If Chg_Type = "表格式录入更改商品" Then
        Else
            CNmain.BeginTransaction()
        End If

        Try
            Dim file_name As String

            ' A blank picture path deletes the stored picture rows for the original number;
            ' otherwise SP_Write_Pic runs only when the path differs, ignoring case and outer
            ' spaces, from the one SP_Read_Val returns for the new number.
            If Spxx.Pic_Path_Filename.ToUpper.Trim = "" Then
                CNmain.RunSql("delete * from [新商品图片] where [商品编号]='" & SqlTxt(Sou_Spbh) & "'")
            Else
                '比较图片是否一样相同
                file_name = SP_Read_Val(Spxx.Spbh, "图片路径")

                If Spxx.Pic_Path_Filename.ToUpper.Trim = file_name.ToUpper.Trim Then
                Else
                    SP_Write_Pic(Spxx.Spbh, Spxx.Pic_Path_Filename)
                End If
            End If

            ' The change time is stamped before the UPDATE is built, so the same value is written
            ' to 最后变更时间 and stays in Spxx afterwards.
            Spxx.Zhchgsj = Now.ToString(OC_format_DateTime)

            ' Builds a single UPDATE for the row with the original number; text fields go through
            ' SqlTxt, while numbers and flags are appended through their default string
            ' conversion.
            SqlStr = "update [新商品信息] set "
            SqlStr = SqlStr & "商品编号='" & SqlTxt(Spxx.Spbh) & "'"
            SqlStr = SqlStr & " , 商品名称='" & SqlTxt(Spxx.Spmc) & "'"
            SqlStr = SqlStr & " , 条形码='" & SqlTxt(Spxx.Txm) & "'"
            ' The pinyin code is recomputed from the product name on every change instead of being
            ' taken from Spxx.
            SqlStr = SqlStr & " , 拼音编号='" & SqlTxt(MyProg.Mdl_公共子程序.Get_Py(Spxx.Spmc)) & "'"
            SqlStr = SqlStr & " , 货架号='" & SqlTxt(Spxx.Hjh) & "'"
            SqlStr = SqlStr & " , 类别='" & SqlTxt(Spxx.Lb) & "'"
            SqlStr = SqlStr & " , 产地='" & SqlTxt(Spxx.Cd) & "'"
            SqlStr = SqlStr & " , 品牌='" & SqlTxt(Spxx.Pp) & "'"
            SqlStr = SqlStr & " , 商品简介='" & SqlTxt(Spxx.SPjj) & "'"
            SqlStr = SqlStr & " , 图片路径='" & SqlTxt(Spxx.Pic_Path_Filename) & "'"
            SqlStr = SqlStr & " , 单位='" & SqlTxt(Spxx.Dw) & "'"
            SqlStr = SqlStr & " , 零售价=" & Spxx.Lsj
            SqlStr = SqlStr & " , 零售折扣=" & Spxx.Lszk
            SqlStr = SqlStr & " , 最低零售折扣=" & Spxx.ZdLszk
            SqlStr = SqlStr & " , 批发价=" & Spxx.Pfj
            SqlStr = SqlStr & " , 进货价=" & Spxx.Jhj
            SqlStr = SqlStr & " , 最后进货价=" & Spxx.Zhjhj
            SqlStr = SqlStr & " , 会员价=" & Spxx.Hyj
            ' The costing method in LOA_Str_cbhs decides the stored cost price: under 进货价 or 最后进货价
            ' Spxx.Cbj is first overwritten with that price, under 移动加权 or any other value it is
            ' kept. Example: with 进货价 and Jhj = 12.5, 成本单价 is written as 12.5 whatever Cbj held.
            Select Case LOA_Str_cbhs
                Case "移动加权"
                Case "进货价"
                    Spxx.Cbj = Spxx.Jhj
                Case "最后进货价"
                    Spxx.Cbj = Spxx.Zhjhj
            End Select
            SqlStr = SqlStr & " , 成本单价=" & Spxx.Cbj
            SqlStr = SqlStr & " , 库存下限=" & Spxx.KcXx
            SqlStr = SqlStr & " , 库存上限=" & Spxx.KcSx
            SqlStr = SqlStr & " , 季节='" & SqlTxt(Spxx.Jj) & "'"

            SqlStr = SqlStr & " , 吊牌价=" & Spxx.Dpj
            SqlStr = SqlStr & " , 返点商品=" & Spxx.Fdsp_Flag
            SqlStr = SqlStr & " , 返点率=" & Spxx.Fdl
            SqlStr = SqlStr & " , 积分商品=" & Spxx.Jfsp_Flag

            ' Only imports write the last purchase and last sale times; other change types leave
            ' those columns as stored.
            If Chg_Type = "导入商品" Then
                SqlStr = SqlStr & " , 最后进货时间='" & SqlTxt(Spxx.Zhjhsj.ToString) & "'"
                SqlStr = SqlStr & " , 最后销售时间='" & SqlTxt(Spxx.Zhsalesj.ToString) & "'"
            End If
            SqlStr = SqlStr & " , 最后变更时间='" & SqlTxt(Spxx.Zhchgsj.ToString) & "'"

            SqlStr = SqlStr & " , 停用=" & Spxx.Stop_Flag
            SqlStr = SqlStr & " , 特价商品=" & Spxx.Tjsp_Flag
            SqlStr = SqlStr & " , 其它属性='" & SqlTxt(Spxx.Qtsx) & "'"
            ' Imports leave style number, colour and size untouched; every other type writes them.
            If Chg_Type <> "导入商品" Then SqlStr = SqlStr & " , 款号='" & SqlTxt(Spxx.Khao) & "' , 颜色='" & SqlTxt(Spxx.Ys) & "' , 尺码='" & SqlTxt(Spxx.Cm) & "'"
            ' The grid entry (frmdoc_table_input) does not show the colour and size groups, so a product
            ' changed there keeps its stored ones.
            If Chg_Type <> "表格式录入更改商品" Then
            SqlStr = SqlStr & " , 尺码组='" & SqlTxt(Spxx.Cmz) & "'"
            SqlStr = SqlStr & " , 颜色组='" & SqlTxt(Spxx.Ysz) & "'"
            End If
            ' The WHERE uses the original number, so this same statement also renames the product
            ' to Spxx.Spbh.
            SqlStr = SqlStr & " where [商品编号]='" & SqlTxt(Sou_Spbh) & "'"
            CNmain.RunSql(SqlStr.ToString)


            ' Imports stop after the main row. Grid entry skips the detail tables below but still
            ' reaches the renaming block.
            If Chg_Type = "导入商品" Then
                '数据库于后面处理
            Else
                If Chg_Type = "表格式录入更改商品" Then
                    '不需要保存款式编码
                Else
                    '保存商品款式编码
                    If Zjm_Save(Sou_Spbh, Zjm) = False Then
                        If Chg_Type <> "表格式录入更改商品" Then
                            CNmain.Rollback()
                        End If
                        Return False
                    End If

                    '保存客户批发价格
                    If Khdj_Chg(Sou_Spbh, Pfdj) = False Then
                        If Chg_Type <> "表格式录入更改商品" Then
                            CNmain.Rollback()
                        End If
                        Return False
                    End If

                    '保存供应商进货单价
                    If Gysdj_Chg(Sou_Spbh, Jhdj) = False Then
                        If Chg_Type <> "表格式录入更改商品" Then
                            CNmain.Rollback()
                        End If
                        Return False
                    End If

                    '保存会员折扣
                    SqlStr = "delete * from [sp会员折扣] where [商品编号]='" & SqlTxt(Sou_Spbh) & "'"
                    CNmain.RunSql(SqlStr.ToString)

                    ' GetUpperBound(0) makes the loop include index 0; entries with an empty Spbh
                    ' are unused slots and are skipped.
                    For N = 0 To Hyzk.GetUpperBound(0)
                        If Hyzk(N).Spbh <> "" Then
                            SqlStr = "insert into [sp会员折扣] (商品编号,会员类别,折扣) values ("
                            SqlStr = SqlStr & "'" & SqlTxt(Hyzk(N).Spbh) & "'"
                            SqlStr = SqlStr & ",'" & SqlTxt(Hyzk(N).Hylb) & "'"
                            SqlStr = SqlStr & "," & Hyzk(N).Zk
                            SqlStr = SqlStr & ")"
                            CNmain.RunSql(SqlStr.ToString)
                        End If
                    Next

                    'SP一些号码变更了，和它有关联的也要更新
                    If Sou_Spbh.ToUpper <> Spxx.Spbh.ToUpper Then
                        SqlStr = "update  [spyscmb] set 商品编号='" & SqlTxt(Spxx.Spbh) & "'  where [商品编号]='" & SqlTxt(Sou_Spbh) & "'"
                        CNmain.RunSql(SqlStr.ToString)
                    End If


                    ' Store prices follow the same delete-then-insert pattern, one row per
                    ' Storenamejg entry with a non-empty number.
                    SqlStr = "delete * from [分店价格表] where [商品编号]='" & SqlTxt(Sou_Spbh) & "'"
                    CNmain.RunSql(SqlStr.ToString)

                    '处理分点价格
                    For N = 0 To Storenamejg.GetUpperBound(0)
                        If Storenamejg(N).Spbh <> "" Then
                            SqlStr = "insert into [分店价格表] (商品编号,门店名称,零售价,零售折扣,有效,货架号,会员价) values ("
                            SqlStr = SqlStr & "'" & SqlTxt(Storenamejg(N).Spbh) & "'"

                            SqlStr = SqlStr & ",'" & SqlTxt(Storenamejg(N).StoreName) & "'"
                            SqlStr = SqlStr & "," & Storenamejg(N).Lsj
                            SqlStr = SqlStr & "," & Storenamejg(N).Lszk
                            SqlStr = SqlStr & "," & Storenamejg(N).UseFlag_YesNo

                            SqlStr = SqlStr & ",'" & SqlTxt(Storenamejg(N).Hjh) & "'"

                            SqlStr = SqlStr & "," & Storenamejg(N).Hyj

                            SqlStr = SqlStr & ")"
                            CNmain.RunSql(SqlStr.ToString)
                        End If
                    Next
                End If

                '关联编码有变动
                If Sou_Spbh.ToUpper <> Spxx.Spbh.ToUpper Then
                    Dim Str() As String
                    ReDim Str(100)
                    N = 0

                    N += 1 : Str(N) = "spyscmb"
                    N += 1 : Str(N) = "spyscmzjm"
                    N += 1 : Str(N) = "零售明细表"
                    N += 1 : Str(N) = "批发明细表"
                    N += 1 : Str(N) = "批发待审核单明细表"
                    N += 1 : Str(N) = "进货明细表"
                    N += 1 : Str(N) = "进货待审核单明细表"
                    N += 1 : Str(N) = "盘点单"
                    N += 1 : Str(N) = "盘点待审核单"
                    N += 1 : Str(N) = "转仓单"
                    N += 1 : Str(N) = "转仓待审核单"
                    N += 1 : Str(N) = "报损单"
                    N += 1 : Str(N) = "报损待审核单"
                    N += 1 : Str(N) = "报溢单"
                    N += 1 : Str(N) = "报溢待审核单"
                    N += 1 : Str(N) = "调拨单"
                    N += 1 : Str(N) = "调拨待审核单"
                    N += 1 : Str(N) = "结帐表_商品"
                    N += 1 : Str(N) = "会员限购商品"
                    N += 1 : Str(N) = "新商品图片"
                    N += 1 : Str(N) = "结帐表_商品"
                    N += 1 : Str(N) = "商品调拨数"
                    N += 1 : Str(N) = "分店价格表"
                    N += 1 : Str(N) = "sp会员折扣"
                    N += 1 : Str(N) = "wj进货单价"
                    N += 1 : Str(N) = "wj批发单价"
                    N += 1 : Str(N) = "常用类"
                    For i = 1 To N
                        SqlStr = "update [" & Str(i) & "]" & " set [商品编号]='" & SqlTxt(Spxx.Spbh) & "' where [商品编号]='" & SqlTxt(Sou_Spbh) & "'"
                        CNmain.RunSql(SqlStr.ToString)
                    Next

                    '特殊处理
                    SqlStr = "update [零售活动] set [满足商品编号]='" & SqlTxt(Spxx.Spbh) & "' where [满足商品编号]='" & SqlTxt(Sou_Spbh) & "'"
                    CNmain.RunSql(SqlStr.ToString)


                    SqlStr = "update [零售活动] set [活动商品编号]='" & SqlTxt(Spxx.Spbh) & "' where [活动商品编号]='" & SqlTxt(Sou_Spbh) & "'"
                    CNmain.RunSql(SqlStr.ToString)

                    SqlStr = "update [零售活动_捆绑销售] set [活动商品编号]='" & SqlTxt(Spxx.Spbh) & "' where [活动商品编号]='" & SqlTxt(Sou_Spbh) & "'"
                    CNmain.RunSql(SqlStr.ToString)


                End If


            End If

            ' Commit comes only after every statement above has run; the success message follows
            ' it and appears only when Prompt_Flag is True.
            If Chg_Type = "表格式录入更改商品" Then
            Else
                CNmain.Commit()
            End If

            If Prompt_Flag Then
                MsgBox("商品更改成功！", MsgBoxStyle.Information)
            End If

            Return True

        Catch ex As Exception
            ' Any exception above rolls back the transaction, except in grid entry, then reports
            ' the error and returns False; Finally closes SqlDtr only if it was assigned.
            If Chg_Type = "表格式录入更改商品" Then
            Else
                CNmain.Rollback()
            End If
            MsgBox("更改失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If IsNothing(SqlDtr) = False Then
                SqlDtr.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' 保存款式编码
    ''' </summary>
    ''' <param name="SouSpbh">原将要更新的商品编号</param>
    Public Function Zjm_Save(ByVal SouSpbh As String, ByVal NewZjm() As _Zjm) As Boolean
        ' Replaces the style codes: when SouSpbh is given, its rows in spyscmzjm are deleted
        ' first, then each entry with a non-empty Spbh is inserted with its own number, colour,
        ' size and code. An empty SouSpbh skips the delete, so rows are only added.
        Try
            Dim i As Integer
            'delete
            If SouSpbh <> "" Then
                SqlStr = "delete * from spyscmzjm where 商品编号='" & SqlTxt(SouSpbh) & "'"
                CNmain.RunSql(SqlStr)
            End If

            For i = 0 To NewZjm.GetUpperBound(0)
                If NewZjm(i).Spbh = "" Then
                    Continue For
                End If

                SqlStr = "insert into [spyscmzjm] (商品编号,颜色,尺码,助记码)  values ('" & SqlTxt(NewZjm(i).Spbh) & "','" & SqlTxt(NewZjm(i).Ys) & "','" & SqlTxt(NewZjm(i).Cm) & "','" & SqlTxt(NewZjm(i).Zjm) & "')"
                '保存
                CNmain.RunSql(SqlStr.ToString)
            Next

            Return True
        Catch ex As Exception
            ' The error is shown here and reported as False; rolling back is left to the caller.
            MsgBox("更新款式编码失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' 获取商品款式编码
    ''' </summary>
    Public Function Get_Sp_Zjm(ByVal Spbh As String, ByVal Ys As String, ByVal Cm As String) As String
        ' An empty number, no matching row or an error each return an empty string, the last after
        ' a message.
        If Spbh = "" Then
            Return ""
        End If
        Dim DtrZjm As OleDb.OleDbDataReader = Nothing
        Try
            SqlStr = "select  [助记码]  from [spyscmzjm] where [商品编号]='" & SqlTxt(Spbh) & "' and 颜色='" & SqlTxt(Ys) & "' and 尺码='" & SqlTxt(Cm) & "'"
            ' The reader comes back through RunSql's second argument; if several rows match, only
            ' the first one read is used.
            CNmain.RunSql(SqlStr.ToString, DtrZjm)

            If DtrZjm.HasRows = False Then
                Return ""
            End If

            DtrZjm.Read()
            Return OC_DbFiledVal_Ret_StrVal(DtrZjm("助记码"))

        Catch ex As Exception
            MsgBox("读取商品款式编码时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return ""
        Finally
            If IsNothing(DtrZjm) = False Then
                DtrZjm.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' 保存客户批发价格
    ''' </summary>
    Public Function Khdj_Save(ByVal NewAdd_Pfjg() As _Pfdj) As Boolean

        Try
            Dim i, N As Integer

            ' One row per customer and product: the UPDATE adds Sl to the stored quantity and sets
            ' the date, overwriting the price only when Dj is non-zero. N receives the count
            ' RunSql reports, and when no row matched an INSERT creates it. Example: stored 数量 10,
            ' Sl 5, Dj 0 gives 数量 15 with 单价 unchanged.
            For i = 0 To NewAdd_Pfjg.GetUpperBound(0)
                If NewAdd_Pfjg(i).Spbh = "" Then
                    Continue For
                End If

                If NewAdd_Pfjg(i).Dj <> 0 Then
                    SqlStr = "update [wj批发单价] set 数量=数量+" & NewAdd_Pfjg(i).Sl & ",[单价]=" & NewAdd_Pfjg(i).Dj & " ,[日期]='" & SqlTxt(NewAdd_Pfjg(i).Rq_Str) & "' where [商品编号]='" & SqlTxt(NewAdd_Pfjg(i).Spbh) & "' and [客户编号]='" & SqlTxt(NewAdd_Pfjg(i).Khbh) & "'"
                Else
                    SqlStr = "update [wj批发单价] set 数量=数量+" & NewAdd_Pfjg(i).Sl & " ,[日期]='" & SqlTxt(NewAdd_Pfjg(i).Rq_Str) & "' where [商品编号]='" & SqlTxt(NewAdd_Pfjg(i).Spbh) & "' and [客户编号]='" & SqlTxt(NewAdd_Pfjg(i).Khbh) & "'"
                End If
                CNmain.RunSql(SqlStr.ToString, N)

                If N < 1 Then
                    SqlStr = "insert into [wj批发单价] (商品编号,客户编号,客户商品编号,单价,数量,日期)  values ('" & SqlTxt(NewAdd_Pfjg(i).Spbh) & "','" & SqlTxt(NewAdd_Pfjg(i).Khbh) & "','" & SqlTxt(NewAdd_Pfjg(i).Khspbh) & "'," & NewAdd_Pfjg(i).Dj & "," & NewAdd_Pfjg(i).Sl & ",'" & SqlTxt(NewAdd_Pfjg(i).Rq_Str) & "')"
                    CNmain.RunSql(SqlStr.ToString)
                End If
            Next

            Return True
        Catch ex As Exception
            MsgBox("更新客户价格表失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 更改客户批发价数量
    ''' </summary>
    Public Function Khdj_Chg_SL(ByVal NewAdd_Pfjg() As _Pfdj) As Boolean

        Try
            Dim i As Integer

            ' Adds each Sl to the stored quantity for its customer and product; nothing is
            ' inserted when no row matches, and entries with an empty number are not skipped.
            For i = 0 To NewAdd_Pfjg.GetUpperBound(0)
                SqlStr = "update [wj批发单价] set 数量=数量+" & NewAdd_Pfjg(i).Sl & " where [商品编号]='" & SqlTxt(NewAdd_Pfjg(i).Spbh) & "' and [客户编号]='" & SqlTxt(NewAdd_Pfjg(i).Khbh) & "'"

                CNmain.RunSql(SqlStr.ToString)
            Next

            Return True
        Catch ex As Exception
            MsgBox("更新客户价格表失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' 更新客户批发价
    ''' </summary>
    ''' <param name="Sou_Spbh">原将要更新的商品编号</param>
    Public Function Khdj_Chg(ByVal Sou_Spbh As String, ByVal NewAdd_Pfjg() As _Pfdj) As Boolean
        Dim Dtr As OleDb.OleDbDataReader = Nothing
        Try
            Dim i, N As Integer

            ' Each stored row's quantity and date are copied into the first new entry with the
            ' same customer, so after the delete Khdj_Save inserts them again with the old totals.
            ' Example: stored 数量 8 for customer K1 gives the K1 entry Sl = 8, and the rebuilt row
            ' holds 8. Customers absent from the new list lose their rows.
            SqlStr = "select 客户编号,数量,日期 from [wj批发单价] where [商品编号]='" & SqlTxt(Sou_Spbh) & "'"
            CNmain.RunSql(SqlStr.ToString, Dtr)

            While Dtr.Read
                For i = 0 To NewAdd_Pfjg.GetUpperBound(0)
                    If NewAdd_Pfjg(i).Khbh = Dtr("客户编号") Then
                        NewAdd_Pfjg(i).Sl = OC_DbFiledVal_Ret_DecimalVal(Dtr("数量"))
                        NewAdd_Pfjg(i).Rq_Str = OC_DbFiledVal_Ret_StrVal(Dtr("日期"))
                        Exit For
                    End If
                Next
            End While

            SqlStr = "delete * from [wj批发单价] where [商品编号]='" & SqlTxt(Sou_Spbh) & "'"
            CNmain.RunSql(SqlStr.ToString)

            If Khdj_Save(NewAdd_Pfjg) = False Then
                Return False
            End If

            Return True
        Catch ex As Exception
            MsgBox("更新客户价格表失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If IsNothing(Dtr) = False Then
                Dtr.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' 文本值写入SQL字符串常量时双写单引号
    ''' </summary>
    Private Shared Function SqlTxt(ByVal Val As String) As String
        ' Nothing becomes an empty string; each single quote is doubled so the text stays inside a
        ' '...' literal, for example a'b becomes a''b.
        If Val Is Nothing Then
            Return ""
        End If
        Return Val.Replace("'", "''")
    End Function

End Class
