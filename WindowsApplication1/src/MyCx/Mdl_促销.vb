' Checks and updates promotional pricing for a sale line using the tables 商品促销单明细表 and 商品促销单总表. A
' detail row applies when its header is current by 起始时间 and 终止时间, is marked 有效, and covers the
' store; when no member card number is given, it must also not be member-only. All three functions
' build this same filter and read only the first match, ordered by 单据编号. They differ in what they
' require of the quantity left, which is 数量 minus 已销售数量. CX_get_sp_djAndZk fetches the promotional
' price and discount, CX_check_sp_sl refuses a quantity larger than what is left, and
' CX_add_sp_already_sale_num moves the sold counters on the detail row and its header.
Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports System.Data.OleDb
Namespace MyCx
Module Mdl_促销

    ''' <summary>
    ''' Returns True when no current line has quantity left, or when the sale's price or discount
    ''' differs from the promotion's, because only a sale on exactly the promotional terms uses up
    ''' promotional quantity. Returns False after a message when the quantity is too large or the
    ''' query fails.
    ''' </summary>
    Public Function CX_check_sp_sl(ByVal Spbh As String, ByVal Ys As String, ByVal Cm As String, ByVal StoreName As String, ByVal hykh As String, _
                                   ByVal Dj As Decimal, ByVal Zk As Decimal, ByVal Sl As Decimal) As Boolean
        Dim Dr As OleDbDataReader = Nothing
        Dim SqlStr As String
        Dim canSale_Sl As Decimal '零售总数
        Try
            SqlStr = "select top 1 数量,折扣,单价,已销售数量 from 商品促销单明细表 mx left join 商品促销单总表 zb on mx.单据编号=zb.单据编号" & _
                   " where mx.[商品编号]='" & Replace(Spbh, "'", "''") & "'"
            SqlStr += " and 颜色 = '" & Replace(Ys, "'", "''") & "'"
            SqlStr += " and 尺码 = '" & Replace(Cm, "'", "''") & "'"
            SqlStr += " and zb.[起始时间]<= ###" & Now.ToString(OC_format_DateTime) & "###"
            SqlStr += " and zb.[终止时间]>= ###" & Now.ToString(OC_format_DateTime) & "###"
            SqlStr += " and 有效 = true "
            If hykh = "" Then SqlStr += " and 只限会员参加 = false "
            ' 促销门店 holds colon-delimited store names, so ':所有门店:' matches every store, and
            ' wrapping the store name in colons keeps it from matching a longer name that contains
            ' it.
            SqlStr += " and (zb.[促销门店] like '%:所有门店:%' or zb.[促销门店] like '%:" & Replace(StoreName, "'", "''") & ":%')"
            ' Sold-out lines are skipped, so the row read is the earliest document that still has
            ' quantity left.
            SqlStr += " and mx.[数量]>mx.[已销售数量]"
            SqlStr += " order by mx.[单据编号]"

            CNmain.RunSql(SqlStr, Dr)

            If Not Dr.HasRows Then Return True
            Dr.Read()
            If OC_DbFiledVal_Ret_DecimalVal(Dr("单价")) = Dj And OC_DbFiledVal_Ret_DecimalVal(Dr("折扣")) = Zk Then
                '如果零售单的折扣和单价恰好等于促销的促销折扣和价格才需要检查数量
                canSale_Sl = OC_DbFiledVal_Ret_DecimalVal(Dr("数量")) - OC_DbFiledVal_Ret_DecimalVal(Dr("已销售数量"))
                ' Example: 数量 10 and 已销售数量 7 leave 3, so selling 5 reports an excess of 2 and
                ' returns False.
                If Sl > canSale_Sl Then
                    MessageBox.Show("零售数超出了设定的可促销购买数量（超出:" & Sl - canSale_Sl & "），操作失败！" & vbCr & vbCr & "超出的数量可以再开一张零售单，用零售价进行购买。")
                    Return False
                End If
            End If

            Return True

        Catch ex As Exception
            MessageBox.Show("检查商品、单价、数量，是否可以使用促销价 错误 :" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
    End Function

    ''' <summary>
    ''' Puts the promotional price and discount into RetDj and RetZK. Returns True only when a
    ''' single matching line can cover the whole quantity Sl. Returns False, leaving the ByRef
    ''' values untouched, when no line can or when the query fails.
    ''' </summary>
    Public Function CX_get_sp_djAndZk(ByVal Spbh As String, ByVal Ys As String, ByVal Cm As String, ByVal StoreName As String, ByVal hykh As String, ByVal Sl As Decimal, ByRef RetDj As Decimal, ByRef RetZK As Decimal) As Boolean
        Dim Dr As OleDbDataReader = Nothing
        Dim SqlStr As String

        Try
            SqlStr = "select top 1 单价,折扣 from  商品促销单明细表 mx left join 商品促销单总表 zb on mx.单据编号=zb.单据编号 where [商品编号]='" & Replace(Spbh, "'", "''") & "'"

            SqlStr += " and 颜色 = '" & Replace(Ys, "'", "''") & "'"
            SqlStr += " and 尺码 = '" & Replace(Cm, "'", "''") & "'"

            SqlStr += " and zb.[起始时间]<= ###" & Now.ToString(OC_format_DateTime) & "###"
            SqlStr += " and [终止时间]>= ###" & Now.ToString(OC_format_DateTime) & "###"
            SqlStr += " and 有效 = true "
            If hykh = "" Then SqlStr += " and 只限会员参加 = false "
            SqlStr += " and ([促销门店] like '%:所有门店:%' or [促销门店] like '%:" & Replace(StoreName, "'", "''") & ":%')"
            ' Example: with 3 left and Sl 5, no row qualifies and the function returns False
            ' rather than splitting the quantity across lines.
            SqlStr += " and ([数量]-[已销售数量]>=" & Sl & ")"
            SqlStr += " order by mx.单据编号"

            If Not IsNothing(Dr) Then Dr.Close()

            CNmain.RunSql(SqlStr, Dr)
            If Not Dr.HasRows Then Return False
            Dr.Read()
            RetDj = Dr("单价")
            RetZK = Dr("折扣")
            Return True

        Catch ex As Exception
            MessageBox.Show("得到商品的促销单价、折扣 错误 :" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
    End Function


    ''' <summary>
    ''' Adds Sl, which may be negative, to the sold count of the first matching line and to 合计已销售数量
    ''' of its header. Returns 1 after the updates, 0 when no line qualifies, and -1 after a message
    ''' on error.
    ''' </summary>
    Public Function CX_add_sp_already_sale_num(ByVal Spbh As String, ByVal Ys As String, ByVal Cm As String, ByVal StoreName As String, ByVal hykh As String, ByVal Sl As Decimal) As Integer
        Dim Dr As OleDbDataReader = Nothing
        Dim SqlStr As String
        Dim id As Integer = 0, SaleDocNo As String = ""

        Try
            SqlStr = "select top 1 mx.id,mx.单据编号,mx.已销售数量 from  商品促销单明细表 mx left join 商品促销单总表 zb on mx.单据编号=zb.单据编号" & _
                  " where [商品编号]='" & Replace(Spbh, "'", "''") & "'"

            SqlStr += " and 颜色 = '" & Replace(Ys, "'", "''") & "'"
            SqlStr += " and 尺码 = '" & Replace(Cm, "'", "''") & "'"

            SqlStr += " and zb.[起始时间]<= ###" & Now.ToString(OC_format_DateTime) & "###"
            SqlStr += " and [终止时间]>= ###" & Now.ToString(OC_format_DateTime) & "###"
            SqlStr += " and  有效 = true "
            If hykh = "" Then SqlStr += " and 只限会员参加 = false "
            SqlStr += " and ([促销门店] like '%:所有门店:%' or [促销门店] like '%:" & Replace(StoreName, "'", "''") & ":%')"
            ' A negative Sl needs a line that has sold something to take back from, while a
            ' positive Sl needs a line with quantity left.
            If Sl < 0 Then SqlStr += " and ([已销售数量]>0)" Else SqlStr += " and ([数量]-[已销售数量]>0)"
            SqlStr += " order by mx.[单据编号]"
            If Not IsNothing(Dr) Then Dr.Close()
            CNmain.RunSql(SqlStr, Dr)
            If Not Dr.HasRows Then Return 0
            Dr.Read()
            id = Dr("id")
            SaleDocNo = Dr("单据编号")
            If Sl < -OC_DbFiledVal_Ret_DecimalVal(Dr("已销售数量")) Then Sl = -OC_DbFiledVal_Ret_DecimalVal(Dr("已销售数量"))
            If Not IsNothing(Dr) Then Dr.Close()

            ' A negative Sl lowers the count, but by no more than the line has sold, so 已销售数量 2
            ' with Sl -5 gives 0. The next statement still sets it to zero if it drops below.
            CNmain.RunSql("update 商品促销单明细表 set 已销售数量=已销售数量+" & Sl & " where id=" & id & " and [商品编号]='" & Replace(Spbh, "'", "''") & "' and [颜色]='" & Replace(Ys, "'", "''") & "' and [尺码]='" & Replace(Cm, "'", "''") & "' and 单据编号='" & Replace(SaleDocNo, "'", "''") & "'")
            CNmain.RunSql("update 商品促销单明细表 set 已销售数量=0 where id=" & id & " and 已销售数量<0")

            ' The header total moves by the same, possibly clamped, Sl as the detail line, and the
            ' next statement floors it at zero in the same way.
            CNmain.RunSql("update 商品促销单总表 set 合计已销售数量=合计已销售数量+" & Sl & " where 单据编号='" & Replace(SaleDocNo, "'", "''") & "'")
            CNmain.RunSql("update 商品促销单总表 set 合计已销售数量=0 where 单据编号='" & Replace(SaleDocNo, "'", "''") & "' and 合计已销售数量<0")

            Return 1
        Catch ex As Exception
            MessageBox.Show("修改商品的已促销数量 错误 :" & vbCrLf & ex.Message)
            Return -1
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
    End Function

End Module
End Namespace
