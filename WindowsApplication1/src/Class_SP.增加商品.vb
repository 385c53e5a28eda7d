' Adds a new product with its related rows, and sets a product's opening stock per warehouse,
' colour and size. SP_Add reads class state that the caller must fill first (Spxx, Zjm, Pfdj,
' Jhdj, Hyzk, Storenamejg). It validates that state, inserts the product row, then writes the
' picture, mnemonic codes, customer and supplier prices, member discounts and per-store prices.
' Add_Type decides which steps run and whether SP_Add owns the transaction. Option Compare Text
' makes every Add_Type comparison below case-insensitive.
Option Compare Text

Imports WindowsApplication1.MyProg
Partial Public Class Class_SP

#Region "商品信息"

#End Region

    ''' <summary>
    ''' Doubles each single quote so text can sit inside a quoted SQL literal, e.g. O'Neil becomes
    ''' O''Neil. Numeric values are concatenated without it.
    ''' </summary>
    Private Shared Function Sql_Esc(ByVal Value As String) As String
        Return Replace(Value, "'", "''")
    End Function

#Region "增加商品"

    ''' <summary>
    ''' Checks the required fields in a fixed order: code, unit, name, then category. It stops at
    ''' the first empty one with a message and returns False. A Nothing string also equals "" here.
    ''' </summary>
    Private Function Check_info() As Boolean

        If Spxx.Spbh = "" Then
            MsgBox("商品编号不能为空，操作失败！", MsgBoxStyle.Information)
            Return False
        End If

        If Spxx.Dw = "" Then
            MsgBox("商品的单位不能为空，操作失败！", MsgBoxStyle.Information)
            Return False
        End If

        If Spxx.Spmc = "" Then
            MsgBox("商品名称不能为空，操作失败！", MsgBoxStyle.Information)
            Return False
        End If

        If Spxx.Lb = "" Then
            MsgBox("商品类别不能为空，操作失败！", MsgBoxStyle.Information)
            Return False
        End If

        Return True

    End Function
    ''' <param name="Add_Type">商品增加录入的方式</param>
    ''' <param name="Prompt_Flag">增加成功之后提示标识</param>
    Public Function SP_Add(ByVal Add_Type As String, _
                           ByVal Prompt_Flag As Boolean) As Boolean

        ' Runs before any database write, so a False result leaves nothing to undo.
        If Check_Zjm_Exist("", Zjm) = False Then
            Return False
        End If

        ' A duplicate code is rejected in every mode. Only the two import modes suppress the
        ' message, so a batch import skips duplicates silently.
        If is_Exist_Spbh(Spxx.Spbh) Then
            If Add_Type <> "导入商品" And Add_Type <> "旧版导入" Then
                MsgBox("商品编号:" & Spxx.Spbh & " 已存在，增加失败！", MsgBoxStyle.Information)
            End If
            Return False
        End If
        ' Import modes skip the required-field check.
        If Add_Type <> "导入商品" And Add_Type <> "旧版导入" Then
            If Not Check_info() Then Return False
        End If
        ' The transaction is opened here except in table-entry and legacy-import modes, where the
        ' caller owns it. The Commit and Rollback calls below test the same two modes, so all
        ' these conditions must stay matched.
        If Add_Type <> "表格式录入增加商品" And Add_Type <> "旧版导入" Then
            CNmain.BeginTransaction()
        End If

        Try
            ' A new product starts with blank purchase and sale times and zero totals. Its change
            ' and creation times are now, in OC_format_DateTime.
            Spxx.Zhjhsj = ""
            Spxx.Zhsalesj = ""
            Spxx.Zhchgsj = Now.ToString(OC_format_DateTime)
            Spxx.Creatsj = Now.ToString(OC_format_DateTime)
            Spxx.TotalSaleSL = 0
            Spxx.TotalJhSL = 0

            ' The value list must follow the column list exactly. Cost price is appended after
            ' member price, once the cost method has been applied.
            SqlStr = "insert into [新商品信息] (" & _
                            "商品编号,条形码,商品名称,拼音编号,货架号,类别,产地,品牌,商品简介,图片路径,单位,零售价,零售折扣,最低零售折扣" & _
                            ",批发价,进货价,最后进货价,会员价,成本单价,数量, 库存下限,库存上限" & _
                            ",季节,吊牌价,返点商品,返点率, 积分商品, 总销售数量,总进货数量,最后进货时间,最后销售时间,最后变更时间,建档时间,使用,删除,停用,特价商品,其它属性,尺码组,颜色组,款号,颜色,尺码" & _
                            ") " & _
                            "Values (" & _
                            "'" & Sql_Esc(Spxx.Spbh) & "'" & _
                            ",'" & Sql_Esc(Spxx.Txm) & "'" & _
                            ",'" & Sql_Esc(Spxx.Spmc) & "'" & _
                            ",'" & Sql_Esc(Get_Py(Spxx.Spmc)) & "'" & _
                            ",'" & Sql_Esc(Spxx.Hjh) & "'" & _
                            ",'" & Sql_Esc(Spxx.Lb) & "'" & _
                            ",'" & Sql_Esc(Spxx.Cd) & "'" & _
                            ",'" & Sql_Esc(Spxx.Pp) & "'" & _
                            ",'" & Sql_Esc(Spxx.SPjj) & "'" & _
                            ",'" & Sql_Esc(Spxx.Pic_Path_Filename) & "'" & _
                            ",'" & Sql_Esc(Spxx.Dw) & "'" & _
                            "," & Spxx.Lsj & _
                            "," & Spxx.Lszk & _
                            "," & Spxx.ZdLszk & _
                            "," & Spxx.Pfj & _
                            "," & Spxx.Jhj & _
                            "," & Spxx.Zhjhj & _
                            "," & Spxx.Hyj
            ' Picks the stored cost price by costing method. With 进货价, Jhj=10 and Zhjhj=12 give
            ' Cbj=10; with 最后进货价 they give 12. With 移动加权, or any other value, Cbj keeps whatever
            ' the caller set.
            Select Case LOA_Str_cbhs
                Case "移动加权"
                Case "进货价"
                    Spxx.Cbj = Spxx.Jhj
                Case "最后进货价"

                    Spxx.Cbj = Spxx.Zhjhj
            End Select
            ' The three literal zeros fill 使用, 删除 and 停用 for the new product.
            SqlStr = SqlStr & _
                            "," & Spxx.Cbj & _
                            "," & Spxx.Kcsl & _
                            "," & Spxx.KcXx & _
                            "," & Spxx.KcSx & _
                            ",'" & Sql_Esc(Spxx.Jj) & "'" & _
                            "," & Spxx.Dpj & _
                            "," & Spxx.Fdsp_Flag & _
                            "," & Spxx.Fdl & _
                            "," & Spxx.Jfsp_Flag & _
                            "," & Spxx.TotalSaleSL & _
                            "," & Spxx.TotalJhSL & _
                            ",'" & Spxx.Zhjhsj.ToString & "'" & _
                            ",'" & Spxx.Zhsalesj.ToString & "'" & _
                            ",'" & Spxx.Zhchgsj.ToString & "'" & _
                            ",'" & Spxx.Creatsj.ToString & "'" & _
                            "," & 0 & _
                            "," & 0 & _
                            "," & 0 & _
                            "," & Spxx.Tjsp_Flag & _
                            ",'" & Sql_Esc(Spxx.Qtsx) & "'" & _
                            ",'" & Sql_Esc(Spxx.Cmz) & "'" & _
                            ",'" & Sql_Esc(Spxx.Ysz) & "'" & _
                            ",'" & Sql_Esc(Spxx.Khao) & "','" & Sql_Esc(Spxx.Ys) & "','" & Sql_Esc(Spxx.Cm) & "'" & _
                            ")"

            CNmain.RunSql(SqlStr.ToString)
            ' Runs after the insert, inside the same Try, so a failure here also reaches the
            ' rollback in Catch.
            SP_Write_Pic(Spxx.Spbh, Spxx.Pic_Path_Filename)
            '写入数据库
            If Add_Type <> "旧版导入" Then
                ' Both import modes skip mnemonic codes, customer and supplier prices, and member
                ' discounts.
                If Add_Type <> "导入商品" Then
                    ' Each failed save rolls back only an owned transaction, then returns False.
                    ' In caller-owned modes, undoing the product insert is left to the caller.
                    If Not Zjm_Save(Spxx.Spbh, Zjm) Then
                        If Add_Type <> "表格式录入增加商品" And Add_Type <> "旧版导入" Then
                            Call CNmain.Rollback()
                        End If
                        Return False
                    End If
                    If Not Khdj_Save(Pfdj) Then
                        If Add_Type <> "表格式录入增加商品" And Add_Type <> "旧版导入" Then CNmain.Rollback()
                        Return False
                    End If

                    If Not Gysdj_Save(Jhdj) Then
                        If Add_Type <> "表格式录入增加商品" And Add_Type <> "旧版导入" Then CNmain.Rollback()
                        Return False
                    End If

                    ' Hyzk must not be Nothing. Slots whose product code is empty are skipped, so
                    ' the array may hold unused entries.
                    For N = 0 To Hyzk.GetUpperBound(0)
                        If Hyzk(N).Spbh <> "" Then
                            SqlStr = "insert into [sp会员折扣] (" & _
                                            "商品编号,会员类别,折扣" & _
                                            ") " & _
                                            "values (" & _
                                            "'" & Sql_Esc(Hyzk(N).Spbh) & "'" & _
                                            ",'" & Sql_Esc(Hyzk(N).Hylb) & "'" & _
                                            "," & Hyzk(N).Zk & _
                                            ")"

                            CNmain.RunSql(SqlStr.ToString)
                        End If
                    Next
                End If

            End If

            ' In the three batch modes, the caller's store prices are replaced. One row is built
            ' per name in SysVal_Store_name, copying shelf number, retail price and discount, with
            ' the valid flag False. Hyj is not set and keeps its default. With three stores, the
            ' ReDim to upper bound 2 gives three rows. Other modes use Storenamejg as the caller
            ' prepared it.
            If Add_Type = "导入商品" Or Add_Type = "旧版导入" Or Add_Type = "表格式录入增加商品" Then
                ReDim Storenamejg(SysVal_Store_name.GetUpperBound(0))
                For C As Integer = 0 To SysVal_Store_name.GetUpperBound(0)
                    Storenamejg(C).Spbh = Spxx.Spbh
                    Storenamejg(C).StoreName = SysVal_Store_name(C)
                    Storenamejg(C).Hjh = Spxx.Hjh
                    Storenamejg(C).Lsj = Spxx.Lsj
                    Storenamejg(C).Lszk = Spxx.Lszk
                    Storenamejg(C).UseFlag_YesNo = False
                Next

            End If
            ' Rows with an empty product code are skipped.
            For N = 0 To Storenamejg.GetUpperBound(0)
                If Storenamejg(N).Spbh <> "" Then
                    SqlStr = "insert into [分店价格表] (" & _
                                    "商品编号,门店名称,零售价,零售折扣,有效,货架号,会员价" & _
                                    ") " & _
                                    "values (" & _
                                    "'" & Sql_Esc(Storenamejg(N).Spbh) & "'" & _
                                    ",'" & Sql_Esc(Storenamejg(N).StoreName) & "'" & _
                                    "," & Storenamejg(N).Lsj & _
                                    "," & Storenamejg(N).Lszk & _
                                    "," & Storenamejg(N).UseFlag_YesNo & _
                                    ",'" & Sql_Esc(Storenamejg(N).Hjh) & "'" & _
                                    "," & Storenamejg(N).Hyj & _
                                    ")"
                    CNmain.RunSql(SqlStr.ToString)
                End If
            Next

            ' Commits only a transaction opened above.
            If Add_Type <> "表格式录入增加商品" And Add_Type <> "旧版导入" Then
                CNmain.Commit()
            End If

            ' The success message appears only when Prompt_Flag is set and the mode is
            ' interactive.
            If Prompt_Flag Then
                If Add_Type <> "导入商品" And Add_Type <> "旧版导入" And Add_Type <> "表格式录入增加商品" Then
                    MsgBox("商品增加成功！", MsgBoxStyle.Information)
                End If
            End If

            Return True
        Catch ex As Exception

            ' Any exception from the steps above lands here. An owned transaction is rolled back,
            ' and the error message shows in every mode, imports included.
            If Add_Type <> "表格式录入增加商品" And Add_Type <> "旧版导入" Then
                CNmain.Rollback()
            End If
            MsgBox("增加失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False

        End Try

    End Function

#End Region


#Region "期初数量"
    ''' <summary>
    ''' Does an upsert keyed on code, warehouse, colour and size. The update runs first; if it
    ''' matches no row, the same quantity is inserted. For example, setting 5 for a new colour/size
    ''' pair inserts one row with 数量 5, and setting 8 later updates that row. No transaction is
    ''' opened here.
    ''' </summary>
    Public Function SP_Set_QCSL(ByVal spbh As String, _
                                ByVal CkName As String, _
                                ByVal Ys As String, _
                                ByVal Cm As String, _
                                ByVal QCSL As Decimal) As Boolean
        Try
            Dim AffectedRows As Integer = 0
            CNmain.RunSql("update spyscmb set 数量=" & QCSL & " where 商品编号='" & Sql_Esc(spbh) & "' and 仓库='" & Sql_Esc(CkName) & "' and 颜色='" & Sql_Esc(Ys) & "' and 尺码='" & Sql_Esc(Cm) & "'", AffectedRows)

            If AffectedRows = 0 Then
                CNmain.RunSql("insert into spyscmb (商品编号,仓库,颜色,尺码,数量) values ('" & Sql_Esc(spbh) & "','" & Sql_Esc(CkName) & "','" & Sql_Esc(Ys) & "','" & Sql_Esc(Cm) & "'," & QCSL & ")")
            End If

            ' Recomputes the product's 数量 with Get_SP_KCSL across "所有仓库", so the product row
            ' reflects the new opening quantity.
            SqlStr = "update [新商品信息] set [数量]=" & _
                      Get_SP_KCSL(spbh, "", "", "所有仓库") & _
                      " where [商品编号]='" & Sql_Esc(spbh) & "'"
            CNmain.RunSql(SqlStr.ToString)
            Return True
        Catch ex As Exception
            ' Any failure shows the message and returns False. Rows already written before the
            ' failure stay in place.
            MessageBox.Show("商品设置期初数量有误！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function
#End Region

End Class
