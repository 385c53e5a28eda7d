' Maintains per-item stock and cost figures through SQL built into the shared SqlStr string and
' run by CNmain.RunSql. Lookups read [新商品信息] and [spyscmb]; updates keep the cost column 成本单价 in
' step with the costing method held in LOA_Str_cbhs. Stock changes are logged in [库存动态表], and the
' Db_zsd business type also keeps a running count in [商品调拨数] by calling SpDbs_Chg. Each method
' reports its own errors in a message box and returns False or 0 rather than throwing, except
' Get_SP_KCSL when asked to rethrow. Option Compare Text makes the string tests below
' case-insensitive.
Option Compare Text
Imports WindowsApplication1.MyProg
Imports System.Data.SqlClient
Imports NPOI.HSSF.UserModel
Imports System.Math
Partial Public Class Class_SP
    ''' <summary>
    ''' Returns True when at least one row has this exact 商品名称. A failed query also returns False
    ''' after its message box, so callers cannot tell "absent" from "error".
    ''' </summary>
    Public Function is_Exist_Spmc(ByVal Spmc As String) As Boolean
        Dim rs As OleDb.OleDbDataReader = Nothing
        Try
            SqlStr = "select 商品编号 from [新商品信息] where [商品名称]='" + Replace(Spmc, "'", "''") + "'"
            Call Mdl_数据库相关.CNmain.RunSql(SqlStr.ToString, rs)
            If rs.HasRows = False Then
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            MsgBox("检测商品名称是否存在:操作失败！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            ' The reader is closed on every exit path, including the early Returns inside the Try.
            If IsNothing(rs) = False Then rs.Close()
        End Try
    End Function
    Public Function is_Exist_Ys_Cm_from_Spbh(ByVal spbh As String, ByVal Ysmc As String, ByVal Cmmc As String) As Boolean
        ' An empty item code counts as "not present" without touching the database.
        If spbh = "" Then Return False
        Dim rs As OleDb.OleDbDataReader = Nothing
        Try
            ' All three of item code, 颜色 and 尺码 must match, so the check works per colour and size
            ' combination.
            SqlStr = "select 商品编号 from [spyscmb] where [商品编号]='" + Replace(spbh, "'", "''") + "' and 颜色='" + Replace(Ysmc, "'", "''") + "' and 尺码='" + Replace(Cmmc, "'", "''") + "'"
            Call Mdl_数据库相关.CNmain.RunSql(SqlStr.ToString, rs)
            If rs.HasRows = False Then
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            MsgBox("检查商品的颜色,尺码是否有重复添加:操作失败！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If IsNothing(rs) = False Then rs.Close()
        End Try
    End Function
    '*******商品成本价相关函数
    Public Function SP_Chg_CBJ_Cbhs() As Boolean
        Try

            ' Rewrites 成本单价 for every row at once to follow the newly chosen method. Under 移动加权
            ' nothing is written, so the existing averages are kept.
            Select Case LOA_Str_cbhs
                Case "移动加权"

                Case "进货价"

                    SqlStr = "update [新商品信息] set  [成本单价] = [进货价]  "
                    CNmain.RunSql(SqlStr.ToString)

                Case "最后进货价"
                    SqlStr = "update [新商品信息] set  [成本单价] = [最后进货价]  "
                    CNmain.RunSql(SqlStr.ToString)
            End Select
            Return True
        Catch ex As Exception
            MessageBox.Show("更新成本核算方式失败！" + vbCrLf + ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Recomputes the cost of one item after a receipt of New_SL units at New_dj. The branch comes
    ''' from LOA_Str_cbhs, and any other value leaves the row untouched but still returns True.
    ''' </summary>
    Public Function SP_Chg_CBJ(ByVal Spbh As String, ByVal New_SL As String, ByVal New_dj As Decimal, ByVal Chg_Zhjhj_Flag As Boolean) As Boolean
        If Spbh = "" Then Return False
        Dim oldsl As Decimal, old_cbdj As Decimal, new_cbdj As Decimal
        Dim rs As OleDb.OleDbDataReader = Nothing
        Try
            ' Under 移动加权 the new cost is the quantity-weighted average of the stock on hand and
            ' the incoming lot.
            Select Case LOA_Str_cbhs
                Case "移动加权"   '12.3.6修改  修改部分商品调出,可能出现月末结存数量与成本核算不一致的问题
                    SqlStr = "select [数量],[成本单价] from [新商品信息]  where [商品编号]='" + Replace(Spbh, "'", "''") + "'"
                    Call CNmain.RunSql(SqlStr.ToString, rs)
                    ' An unknown item code returns False and writes nothing.
                    If rs.HasRows = False Then
                        Return False
                    End If
                    rs.Read()
                    oldsl = OC_DbFiledVal_Ret_DecimalVal(rs("数量"))
                    old_cbdj = OC_DbFiledVal_Ret_DecimalVal(rs("成本单价"))
                    ' If the incoming price equals the current cost, the average cannot change, so
                    ' the update is skipped.
                    If old_cbdj = New_dj Then Return True
                    ' When the combined quantity is zero or negative, the average would divide by
                    ' zero or use negative weights, so the incoming price is taken as is. New_SL
                    ' is a String and is converted implicitly in this arithmetic.
                    If oldsl + New_SL <= 0 Then
                        new_cbdj = New_dj
                    Else
                        ' Example: 10 on hand at 5 plus 5 received at 8 gives (10*5 + 5*8) / 15 =
                        ' 90 / 15 = 6.
                        new_cbdj = (oldsl * old_cbdj + New_SL * New_dj) / (oldsl + New_SL)
                    End If
                    SqlStr = "update [新商品信息] set  [成本单价] = " & new_cbdj & " where [商品编号]='" + Replace(Spbh, "'", "''") + "'"
                    CNmain.RunSql(SqlStr.ToString)

                Case "进货价"
                    ' Under 进货价 the cost is copied from the row's own 进货价 column, and New_dj is
                    ' ignored.
                    SqlStr = "update [新商品信息] set  [成本单价] = [进货价] where [商品编号]='" + Replace(Spbh, "'", "''") + "'"
                    CNmain.RunSql(SqlStr.ToString)

                Case "最后进货价"
                    ' Under 最后进货价 the cost is overwritten with New_dj only when the caller sets
                    ' Chg_Zhjhj_Flag.
                    If Chg_Zhjhj_Flag = True Then
                        SqlStr = "update [新商品信息] set  [成本单价] = " & New_dj & " where [商品编号]='" + Replace(Spbh, "'", "''") + "'"
                        CNmain.RunSql(SqlStr.ToString)
                    End If

            End Select
            Return True
        Catch ex As Exception
            MsgBox("商品成本价变更有误！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If IsNothing(rs) = False Then rs.Close()
        End Try
    End Function
    Public Function SP_Chg_ZHJHJ(ByVal Spbh As String, ByVal New_dj As Decimal) As Boolean
        If Spbh = "" Then Return False
        Try
            ' Overwrites 最后进货价 only. 成本单价 is not recomputed here; SP_Chg_CBJ handles that.
            SqlStr = "update [新商品信息] set  [最后进货价] = " & New_dj & " where [商品编号]='" + Replace(Spbh, "'", "''") + "'"
            CNmain.RunSql(SqlStr.ToString)
            Return True
        Catch ex As Exception
            MsgBox("商品最后进货价变更有误！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
    '*************************************************

    Public Function SP_Chg_ZhjhSjAndDj(ByVal Spbh As String, ByVal jhrq As String, ByVal jhdj As Decimal) As Boolean
        ' Records the latest receipt date and price in one UPDATE. jhrq is written as text exactly
        ' as given.
        If Spbh = "" Then Return False
        Try
            SqlStr = "update [新商品信息] set  "
            SqlStr = SqlStr + "[最后进货时间] = '" + Replace(jhrq, "'", "''") + "'"
            SqlStr = SqlStr + ",[最后进货价] = " & jhdj
            SqlStr = SqlStr + " where [商品编号]='" + Replace(Spbh, "'", "''") + "'"
            CNmain.RunSql(SqlStr.ToString)
            Return True
        Catch ex As Exception
            MsgBox("商品最后进货日期变更有误！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
    Public Function SP_Chg_TotalJhSL(ByVal Spbh As String, ByVal SL As Decimal) As Boolean
        If Spbh = "" Then Return False
        Try
            SqlStr = "update [新商品信息] set  "
            ' Adds SL to the stored total instead of replacing it, so a negative SL reduces the
            ' total.
            SqlStr = SqlStr + "[总进货数量] = [总进货数量] + " & SL
            SqlStr = SqlStr + " where [商品编号]='" + Replace(Spbh, "'", "''") + "'"
            CNmain.RunSql(SqlStr.ToString)
            Return True
        Catch ex As Exception
            MsgBox("商品总进货数量变更有误！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    Public Function SP_Chg_ZhsaleSj(ByVal Spbh As String, ByVal salerq As String) As Boolean
        If Spbh = "" Then Return False
        Try
            SqlStr = "update [新商品信息] set  "
            ' salerq is stored as text exactly as supplied.
            SqlStr = SqlStr + "[最后销售时间] = '" + Replace(salerq, "'", "''") + "'"
            SqlStr = SqlStr + " where [商品编号]='" + Replace(Spbh, "'", "''") + "'"
            CNmain.RunSql(SqlStr.ToString)
            Return True
        Catch ex As Exception
            MsgBox("商品最后销售日期变更有误！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
    Public Function SP_Chg_TotalSaleSL(ByVal Spbh As String, ByVal SL As Decimal) As Boolean
        If Spbh = "" Then Return False
        Try
            SqlStr = "update [新商品信息] set  "
            ' Adds SL to 总销售数量 rather than replacing it, the same way SP_Chg_TotalJhSL treats
            ' 总进货数量.
            SqlStr = SqlStr + "[总销售数量] = [总销售数量] + " & SL
            SqlStr = SqlStr + " where [商品编号]='" + Replace(Spbh, "'", "''") + "'"
            CNmain.RunSql(SqlStr.ToString)
            Return True
        Catch ex As Exception
            MsgBox("商品总销售数量变更有误！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sums stock in [spyscmb] for an item. Each filter is added only when given: an empty, 所有 or
    ''' 所有仓库 warehouse means every warehouse, and an empty colour or size means every colour or
    ''' size.
    ''' </summary>
    Public Function Get_SP_KCSL(ByVal spbh As String, ByVal Ys As String, ByVal Cm As String, ByVal Ck As String, Optional ByVal Throw_Err As Boolean = False) As Decimal
        Dim rs As OleDb.OleDbDataReader = Nothing
        Try
            SqlStr = "select sum(数量) as [hjsl] from [spyscmb] where [商品编号]='" + Replace(spbh, "'", "''") + "'"
            If (Ck = "" Or Ck = "所有" Or Ck = "所有仓库") = False Then SqlStr = SqlStr & " and [仓库]='" & Replace(Ck, "'", "''") & "'"
            If Ys <> "" Then SqlStr = SqlStr & " and 颜色='" & Replace(Ys, "'", "''") & "'"
            If Cm <> "" Then SqlStr = SqlStr & " and 尺码='" & Replace(Cm, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, rs)

            ' SUM over no matching rows still returns one row holding NULL. IsNumeric rejects that
            ' value, so the result is 0.
            If rs.HasRows = False Then
                Return 0
            Else
                rs.Read()
                If IsNumeric(rs("hjsl")) Then
                    Return rs("hjsl")
                Else
                    Return 0
                End If
            End If
        Catch ex As Exception
            MsgBox("读取库存数量失败！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            ' With Throw_Err set, the exception reaches the caller after the message box, so a
            ' failed read is not mistaken for zero stock.
            If Throw_Err Then Throw
            Return 0
        Finally
            If IsNothing(rs) = False Then rs.Close()
        End Try
    End Function
    ''' <summary>
    ''' Sets stock for one item, colour, size and warehouse to NewSL in one of two ways, chosen by
    ''' LOA_Int_qcjz_flag.
    ''' </summary>
    Public Function SP_KCSL_Chg(ByVal Spbh As String, ByVal Ys As String, ByVal Cm As String, ByVal CK As String, ByVal NewSL As Decimal) As Boolean
        Try
            ' When the flag is 1, the difference from the current quantity is passed to SPKC_Add.
            ' For example, 7 on hand with NewSL 10 adds 3. Get_SP_KCSL is called with Throw_Err so
            ' a failed read aborts instead of adding the full 10.
            If LOA_Int_qcjz_flag = 1 Then
                Dim oldsl As Decimal = Get_SP_KCSL(Spbh, Ys, Cm, CK, True)
                NewSL = NewSL - oldsl
                SPKC_Add(Spbh, Ys, Cm, CK, NewSL)
                Return True
            Else
                ' Otherwise the change goes through frmkcpd in 新增 state, shown minimized. The form
                ' must be set up and shown before Cread_New_dj_ToChgSL, and an empty result from
                ' that call means failure.
                Dim newfrm As New frmkcpd(True)
                If newfrm.Set_Window_Work_State("新增") = False Then newfrm.Dispose() : Return False
                newfrm.WindowState = FormWindowState.Minimized
                newfrm.Show()
                If newfrm.Cread_New_dj_ToChgSL(CK, Spbh, Ys, Cm, NewSL) = "" Then
                    newfrm.Dispose()
                    Return False
                Else
                    newfrm.Dispose()
                    Return True
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("使用盘点方式更改数量失败SP_KCSL_Chg！" + vbCrLf + ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Picks the column that matches the costing method and reads it through Get_Sp_Dj. An
    ''' unrecognised method gives 0.
    ''' </summary>
    Public Function Get_Sp_CBDj(ByVal Spbh As String) As Decimal
        Dim cbdj As Decimal
        Select Case LOA_Str_cbhs
            Case "移动加权"
                cbdj = Get_Sp_Dj(Spbh, "成本单价")
            Case "进货价"
                cbdj = Get_Sp_Dj(Spbh, "进货价")
            Case "最后进货价"
                cbdj = Get_Sp_Dj(Spbh, "最后进货价")
            Case Else
                cbdj = 0
        End Select

        Return cbdj
    End Function
    '返回商品成本单价,进货单价,最后进货单价的值
    Public Function Get_Sp_Dj(ByVal Spbh As String, ByVal spdj_type As String) As Decimal
        Dim cbdj(0) As String
        Dim zcbs As Integer = 0
        Dim rs As OleDb.OleDbDataReader = Nothing
        Try
            ' spdj_type is placed directly into brackets as a column name, so it must be an
            ' existing column of [新商品信息].
            SqlStr = "select [" + spdj_type + "]  from [新商品信息] where [商品编号]='" + Replace(Spbh, "'", "''") + "'"
            CNmain.RunSql(SqlStr.ToString, rs)
            ' A missing item yields 0, the same value returned after an error.
            If rs.HasRows = False Then
                Return 0
            End If
            rs.Read()
            Return OC_DbFiledVal_Ret_DecimalVal(rs(spdj_type))
        Catch ex As Exception
            MsgBox("读取" + spdj_type + "出错！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return 0
        Finally
            If IsNothing(rs) = False Then rs.Close()
        End Try
    End Function
    ''' <summary>
    ''' Writes one ledger row. The value order must match the 20-column list above. The date is
    ''' formatted with OC_format_DateTime, and the numeric fields are appended unquoted.
    ''' </summary>
    Public Function kcdtb_add(ByVal NewAdd_kcdtb As _Kcdtb) As Boolean
        Try
            Try
                SqlStr = "insert into [库存动态表] (单据编号,单位编号,单位名称,日期,业务,仓库,商品编号,颜色,尺码,数量,单价,金额,成本单价,成本金额,工号,业务员,返点率,返点金额,门店名称,机器编号)  "
                SqlStr = SqlStr + " values ('" & Replace(NewAdd_kcdtb.djbh, "'", "''") & "'"
                SqlStr = SqlStr + ",'" & Replace(NewAdd_kcdtb.dwbh, "'", "''") & "'"
                SqlStr = SqlStr + ",'" & Replace(NewAdd_kcdtb.dwmc, "'", "''") & "'"
                SqlStr = SqlStr + ",'" & NewAdd_kcdtb.rq.ToString(OC_format_DateTime) & "'"
                SqlStr = SqlStr + ",'" & Replace(NewAdd_kcdtb.ywlx, "'", "''") & "'"
                SqlStr = SqlStr + ",'" & Replace(NewAdd_kcdtb.ck, "'", "''") & "'"
                SqlStr = SqlStr + ",'" & Replace(NewAdd_kcdtb.spbh, "'", "''") & "'"
                SqlStr = SqlStr + ",'" & Replace(NewAdd_kcdtb.Ys, "'", "''") & "'"
                SqlStr = SqlStr + ",'" & Replace(NewAdd_kcdtb.Cm, "'", "''") & "'"
                SqlStr = SqlStr + "," & NewAdd_kcdtb.sl
                SqlStr = SqlStr + "," & NewAdd_kcdtb.dj
                SqlStr = SqlStr + "," & NewAdd_kcdtb.je
                SqlStr = SqlStr + "," & NewAdd_kcdtb.cbdj
                SqlStr = SqlStr + "," & NewAdd_kcdtb.cbje
                SqlStr = SqlStr + ",'" & Replace(NewAdd_kcdtb.gh, "'", "''") & "'"
                SqlStr = SqlStr + ",'" & Replace(NewAdd_kcdtb.ywy, "'", "''") & "'"
                SqlStr = SqlStr + "," & NewAdd_kcdtb.fdl
                SqlStr = SqlStr + "," & NewAdd_kcdtb.fdje
                SqlStr = SqlStr + ",'" & Replace(NewAdd_kcdtb.StoreName, "'", "''") & "'"
                SqlStr = SqlStr + ",'" & Replace(NewAdd_kcdtb.Jqbh, "'", "''") & "'"
                SqlStr = SqlStr + ")"
                CNmain.RunSql(SqlStr.ToString)
                ' For Db_zsd entries, the quantity is subtracted from the [商品调拨数] count keyed by
                ' dwbh. kcdtb_del adds the same amount back, so an add followed by a delete nets
                ' to zero.
                Select Case NewAdd_kcdtb.ywlx
                    Case YwDj_Type.Db_zsd
                        If SpDbs_Chg(NewAdd_kcdtb.spbh, NewAdd_kcdtb.Ys, NewAdd_kcdtb.Cm, NewAdd_kcdtb.dwbh, -1 * NewAdd_kcdtb.sl) = False Then Return False
                End Select
                Return True
            Catch ex As Exception
                MsgBox("增加库存动态表失败！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
                Return False
            End Try
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Deletes all ledger rows of a document for one business type. For Db_zsd it first reverses
    ''' each row's effect on [商品调拨数].
    ''' </summary>
    Public Function kcdtb_del(ByVal djbh As String, ByVal ywlx As String) As Boolean
        Dim rs As OleDb.OleDbDataReader = Nothing
        Dim Spbh As String, Ys As String, cm As String, dwbh As String, sl As Decimal
        Try
            Select Case ywlx
                Case YwDj_Type.Db_zsd

                    ' The rows must be read before the DELETE below, because afterwards their
                    ' quantities could no longer be reversed.
                    CNmain.RunSql("select 商品编号,颜色,尺码,单位编号,数量 from 库存动态表 where [单据编号]='" & Replace(djbh, "'", "''") & "' and [业务]='" & Replace(ywlx, "'", "''") & "'", rs)
                    Do While rs.Read
                        Spbh = rs("商品编号")
                        Ys = rs("颜色")
                        cm = rs("尺码")
                        dwbh = rs("单位编号")
                        sl = rs("数量")
                        ' If one reversal fails, the method returns before the DELETE, which
                        ' leaves the ledger rows in place. Reversals already applied to earlier
                        ' rows stay in effect.
                        If SpDbs_Chg(Spbh, Ys, cm, dwbh, sl) = False Then Return False
                    Loop

            End Select
            SqlStr = "delete * from [库存动态表] where [单据编号]='" + Replace(djbh, "'", "''") + "' and [业务]='" + Replace(ywlx, "'", "''") + "'"
            CNmain.RunSql(SqlStr.ToString)
            Return True
        Catch ex As Exception
            MsgBox("删除库存动态表失败！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If IsNothing(rs) = False Then rs.Close()
        End Try
    End Function
    '更新调拨表对应的商品数量,每仓库仅有一条纪录
    Private Function SpDbs_Chg(ByVal Spbh As String, ByVal Ys As String, ByVal Cm As String, ByVal Khbh As String, ByVal SL As Decimal) As Boolean
        Try
            Dim ijgs As Integer
            ' Missing keys or a zero quantity make this a no-op that reports success.
            If Spbh = "" Or Khbh = "" Or SL = 0 Then Return True
            SqlStr = "update [商品调拨数] set 数量=数量+" & SL & " where [商品编号]='" + Replace(Spbh, "'", "''") + "' and [颜色]='" & Replace(Ys, "'", "''") & "' and [尺码]='" & Replace(Cm, "'", "''") _
                    & "' and [客户编号]='" + Replace(Khbh, "'", "''") + "'"
            ' The integer that RunSql fills is compared against 1. Below 1, no row matched, so the
            ' insert that follows creates the row with SL as its starting quantity. This keeps one
            ' row per item, colour, size and customer.
            CNmain.RunSql(SqlStr.ToString, ijgs)
            If ijgs < 1 Then
                SqlStr = "insert into [商品调拨数] (商品编号,颜色,尺码,客户编号,数量) " _
                       & " values ('" + Replace(Spbh, "'", "''") + "','" & Replace(Ys, "'", "''") & "','" & Replace(Cm, "'", "''") & "','" + Replace(Khbh, "'", "''") + "'," & SL & ")"
                CNmain.RunSql(SqlStr.ToString)
            End If

            Return True
        Catch ex As Exception
            MsgBox("更新商品调拨数失败！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
End Class
