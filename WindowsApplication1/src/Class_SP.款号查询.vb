Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg

Partial Public Class Class_SP
#Region "款号"
    ''' <summary>
    ''' One row per product under a style code. Get_All_Ys_Cm_Spbh_Kcsl_From_Khao fills one entry
    ''' for each matching product, with Kcsl taken from the 数量 column.
    ''' </summary>
    Public Structure _Khao_Ys_Cm_Spbh_Kcsl
        Dim Ys As String
        Dim Cm As String
        Dim Spbh As String
        Dim Kcsl As Decimal
    End Structure
    ''' <summary>
    ''' Get_All_Ys_Cm_Spbh_Kcsl_From_Khao 读出的一个款号下各商品（颜色、尺码、商品编号、库存数量）；没有时为 Nothing
    ''' </summary>
    Public Khao_Ys_Cm_Spbh_Kcsl() As _Khao_Ys_Cm_Spbh_Kcsl

    ''' <summary>
    ''' 款号下所有商品的颜色、尺码、商品编号和库存数量（新商品信息.数量）
    ''' </summary>
    Public Sub Get_All_Ys_Cm_Spbh_Kcsl_From_Khao(ByVal Khao As String)
        ' The field is reset before anything else, so a blank code leaves it Nothing rather than
        ' holding the previous call's rows. Callers must test for Nothing before using
        ' GetUpperBound.
        Khao_Ys_Cm_Spbh_Kcsl = Nothing
        If Khao = "" Then Exit Sub
        Dim Rs As OleDbDataReader = Nothing
        ' Starting at -1 makes the first row grow the array to one element at index 0.
        Dim n As Integer = -1
        Try
            ' Rows come back ordered by colour, then size, then product code. Single quotes in the
            ' style code are doubled so it stays inside the SQL literal.
            CNmain.RunSql("select 商品编号,颜色,尺码,数量 from [新商品信息] where [款号]='" & Replace(Khao, "'", "''") & "' order by 颜色,尺码,商品编号", Rs)
            While Not IsNothing(Rs) AndAlso Rs.Read()
                n += 1
                ' The array grows by one element for each row, and Preserve keeps the entries
                ' already read.
                ReDim Preserve Khao_Ys_Cm_Spbh_Kcsl(n)
                Khao_Ys_Cm_Spbh_Kcsl(n).Spbh = OC_DbFiledVal_Ret_StrVal(Rs("商品编号"))
                Khao_Ys_Cm_Spbh_Kcsl(n).Ys = OC_DbFiledVal_Ret_StrVal(Rs("颜色"))
                Khao_Ys_Cm_Spbh_Kcsl(n).Cm = OC_DbFiledVal_Ret_StrVal(Rs("尺码"))
                Khao_Ys_Cm_Spbh_Kcsl(n).Kcsl = OC_DbFiledVal_Ret_DecimalVal(Rs("数量"))
            End While
        Catch ex As Exception
            ' After an error, rows read before the failure stay in the field, and no exception
            ' reaches the caller.
            MsgBox("读取款号的颜色尺码库存数出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(Rs) Then Rs.Close()
        End Try
    End Sub

    ''' <summary>
    ''' 商品的款号（没有时为空）
    ''' </summary>
    Public Function Get_Khao_From_Spbh(ByVal Spbh As String) As String
        ' SP_Read_Val_Safe gives an empty string when the product or column is missing. A stored
        ' DBNull goes through the same conversion.
        Return OC_DbFiledVal_Ret_StrVal(SP_Read_Val_Safe(Spbh, "款号"))
    End Function

    ''' <summary>
    ''' 款号下所有商品编号；没有时为 Nothing
    ''' </summary>
    Public Function Get_Spbh_From_Khao(ByVal Khao As String) As String()
        ' Ret stays Nothing when no product has this style code, so callers get Nothing rather
        ' than an empty array.
        Dim Ret() As String = Nothing
        Dim n As Integer = -1
        Dim Rs As OleDbDataReader = Nothing
        ' A blank style code returns Nothing without querying.
        If Khao = "" Then Return Nothing
        Try
            CNmain.RunSql("select 商品编号 from [新商品信息] where [款号]='" & Replace(Khao, "'", "''") & "' order by 商品编号", Rs)
            While Not IsNothing(Rs) AndAlso Rs.Read()
                n += 1
                ReDim Preserve Ret(n)
                Ret(n) = OC_DbFiledVal_Ret_StrVal(Rs("商品编号"))
            End While
        Catch ex As Exception
            MsgBox("读取款号的商品编号出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return Nothing
        Finally
            If Not IsNothing(Rs) Then Rs.Close()
        End Try
        Return Ret
    End Function

    ''' <summary>
    ''' 款号下某颜色、尺码的商品编号（没有时为空）
    ''' </summary>
    Public Function Get_Spbh_From_Khao_Ysmc_Cmmc(ByVal Khao As String, ByVal Ys As String, ByVal Cm As String) As String
        Dim Rs As OleDbDataReader = Nothing
        Try
            ' The style code is not checked for blank here, so an empty Khao queries products
            ' whose 款号 is an empty string.
            CNmain.RunSql("select 商品编号 from [新商品信息] where [款号]='" & Replace(Khao, "'", "''") & "' and 颜色='" & Replace(Ys, "'", "''") & "' and 尺码='" & Replace(Cm, "'", "''") & "'", Rs)
            ' Only the first matching row is used. No match and errors both give an empty string.
            If Not IsNothing(Rs) AndAlso Rs.Read() Then Return OC_DbFiledVal_Ret_StrVal(Rs("商品编号"))
            Return ""
        Catch ex As Exception
            MsgBox("读取款号颜色尺码对应的商品编号出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return ""
        Finally
            If Not IsNothing(Rs) Then Rs.Close()
        End Try
    End Function

    ''' <summary>
    ''' 商品的名称、款号、颜色、尺码、单位；商品不存在时返回 False
    ''' </summary>
    Public Function Get_Sp_mc_Khao_Ys_Cm_dw(ByVal Spbh As String, ByRef Spmc As String, ByRef Khao As String, ByRef Ys As String, ByRef Cm As String, ByRef Dw As String) As Boolean
        Dim Rs As OleDbDataReader = Nothing
        ' The outputs are cleared first, so on a False return they are all empty strings.
        Spmc = "" : Khao = "" : Ys = "" : Cm = "" : Dw = ""
        Try
            ' The query selects all columns and reads them by name, so a column the table lacks
            ' just leaves its output empty. Under Option Compare Text the names match regardless
            ' of case.
            CNmain.RunSql("select * from [新商品信息] where [商品编号]='" & Replace(Spbh, "'", "''") & "'", Rs)
            If IsNothing(Rs) OrElse Not Rs.Read() Then Return False
            For i As Integer = 0 To Rs.FieldCount - 1
                Select Case Rs.GetName(i)
                    Case "商品名称" : Spmc = OC_DbFiledVal_Ret_StrVal(Rs(i))
                    Case "款号" : Khao = OC_DbFiledVal_Ret_StrVal(Rs(i))
                    Case "颜色" : Ys = OC_DbFiledVal_Ret_StrVal(Rs(i))
                    Case "尺码" : Cm = OC_DbFiledVal_Ret_StrVal(Rs(i))
                    Case "单位" : Dw = OC_DbFiledVal_Ret_StrVal(Rs(i))
                End Select
            Next
            Return True
        Catch ex As Exception
            ' Unlike the other readers here, a failure returns False without a message.
            Return False
        Finally
            If Not IsNothing(Rs) Then Rs.Close()
        End Try
    End Function

    ''' <summary>
    ''' 读商品的一个字段；字段或商品不存在时为空
    ''' </summary>
    Private Function SP_Read_Val_Safe(ByVal Spbh As String, ByVal Field_Name As String) As Object
        Dim Rs As OleDbDataReader = Nothing
        Try
            CNmain.RunSql("select * from [新商品信息] where [商品编号]='" & Replace(Spbh, "'", "''") & "'", Rs)
            ' A missing product returns an empty string, the same value as a missing column.
            If IsNothing(Rs) OrElse Not Rs.Read() Then Return ""
            For i As Integer = 0 To Rs.FieldCount - 1
                ' The raw field value is returned and may be DBNull, which is why callers convert
                ' it.
                If Rs.GetName(i) = Field_Name Then Return Rs(i)
            Next
            Return ""
        Catch ex As Exception
            Return ""
        Finally
            If Not IsNothing(Rs) Then Rs.Close()
        End Try
    End Function
#End Region

#Region "调用形式的重载"
    ''' <summary>
    ''' 商品在仓库中的库存数量（所有颜色尺码）；仓库为空或"所有仓库"时为所有仓库
    ''' </summary>
    Public Function Get_SP_KCSL(ByVal spbh As String, ByVal Ck As String) As Decimal
        Return Get_SP_KCSL(spbh, "", "", Ck)
    End Function

    ''' <summary>
    ''' 删除一个商品
    ''' </summary>
    Public Function SP_Del(ByVal Spbh As String) As Boolean
        ' The single code is wrapped in a one-element array so the array overload does the
        ' deletion.
        Return SP_Del(New String() {Spbh})
    End Function
#End Region
End Class
