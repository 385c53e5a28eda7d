Option Compare Text
Imports System.Data.OleDb
Namespace MyDJBH
    ''' <summary>
    ''' 业务单据编号：单据编号 = 前缀 + 中间 + 流水号（按 [单据编号定义] 中该单据类型的定义）
    ''' 中间可为空，或由 年月日 / 年月 / 年 / 机器编号 组成（如 "机器编号+年月日"）
    ''' 当前流水号 是下一张单据要用的流水号
    ''' </summary>
    Module Mdl_单据编号
        ''' <summary>中间部分可选的取值（单据编号设置窗口用）</summary>
        Public ReadOnly DJBH_ZJ_Items() As String = {"", "年月日", "年月", "年", "机器编号", "机器编号+年月日", "年月日+机器编号", "机器编号+年月", "年月+机器编号"}

        ''' <summary>
        ''' Holds one row of [单据编号定义] as Read_Djbh_Define maps it: Qz from 前缀, Zj from 中间, Lshws
        ''' from 流水号位数, Dqlsh from 当前流水号.
        ''' </summary>
        Public Structure _DJBH_Define
            Dim Djlx As String
            Dim Qz As String
            Dim Zj As String
            Dim Lshws As Integer
            Dim Dqlsh As Integer
        End Structure

        ''' <summary>
        ''' 单据类型缺省的前缀（单据编号定义中没有该单据类型时使用，并写入定义表）
        ''' </summary>
        Public Function Get_Default_Qz(ByVal DjType As String) As String
            ' An unknown type gives "", so its numbers have no prefix, and that empty prefix is
            ' what gets written to the definition table.
            Select Case DjType
                Case "零售单" : Return "LS"
                Case "零售退货单" : Return "LT"
                Case "进货单" : Return "JH"
                Case "进货待审核单" : Return "JHD"
                Case "进货差价调整单" : Return "JHT"
                Case "批发单" : Return "PF"
                Case "批发待审核单" : Return "PFD"
                Case "销售差价调整单" : Return "PFT"
                Case "盘点单" : Return "PD"
                Case "盘点待审核单" : Return "PDD"
                Case "转仓单" : Return "ZC"
                Case "转仓待审核单" : Return "ZCD"
                Case "报损单" : Return "BS"
                Case "报损待审核单" : Return "BSD"
                Case "报溢单" : Return "BY"
                Case "报溢待审核单" : Return "BYD"
                Case "调拨单" : Return "DB"
                Case "调拨待审核单" : Return "DBD"
                Case "收款单" : Return "SK"
                Case "预收款单" : Return "YS"
                Case "付款单" : Return "FK"
                Case "预付款单" : Return "YF"
                Case "会员充值单" : Return "CZ"
                Case "其它收入" : Return "SR"
                Case "费用支出" : Return "FY"
                Case "促销单" : Return "CX"
                Case "出金" : Return "CJ"
                Case "入金" : Return "RJ"
                Case "会员积分使用" : Return "JF"
                Case "期初建帐" : Return "QC"
                Case Else : Return ""
            End Select
        End Function

        ''' <summary>
        ''' 读取单据类型的编号定义；没有定义时按缺省值（前缀、年月日、4位流水号、从1开始）新增一条
        ''' </summary>
        Public Function Read_Djbh_Define(ByVal DjType As String) As _DJBH_Define
            Dim Def As _DJBH_Define
            ' These defaults are kept when no definition row exists and are the values inserted
            ' below.
            Def.Djlx = DjType : Def.Qz = Get_Default_Qz(DjType) : Def.Zj = "年月日" : Def.Lshws = 4 : Def.Dqlsh = 1
            Dim Rdr As OleDbDataReader = Nothing
            Dim Found As Boolean = False
            Try
                CNmain.RunSql("select 单据类型,前缀,中间,流水号位数,当前流水号 from [单据编号定义] where [单据类型]='" & Replace(DjType, "'", "''") & "'", Rdr)
                If Not IsNothing(Rdr) AndAlso Rdr.Read() Then
                    Found = True
                    Def.Qz = IIf(IsDBNull(Rdr("前缀")), "", Rdr("前缀").ToString)
                    Def.Zj = IIf(IsDBNull(Rdr("中间")), "", Rdr("中间").ToString)
                    ' A non-numeric stored value gives 0 from Val; the clamps below then raise it
                    ' to 1.
                    Def.Lshws = IIf(IsDBNull(Rdr("流水号位数")), 4, Val(Rdr("流水号位数").ToString))
                    Def.Dqlsh = IIf(IsDBNull(Rdr("当前流水号")), 1, Val(Rdr("当前流水号").ToString))
                End If
            Finally
                If Not IsNothing(Rdr) Then Rdr.Close()
            End Try
            ' The digit count is held to 1..10 and the serial to at least 1, so a stored 0 or
            ' negative serial starts again at 1.
            If Def.Lshws < 1 Then Def.Lshws = 1
            If Def.Lshws > 10 Then Def.Lshws = 10
            If Def.Dqlsh < 1 Then Def.Dqlsh = 1
            ' Inserting the defaults means the later update of 当前流水号 finds a row, and the next
            ' call reads the definition back instead of inserting again.
            If Not Found Then
                CNmain.RunSql("insert into [单据编号定义] (单据类型,前缀,中间,流水号位数,当前流水号) values ('" & Replace(DjType, "'", "''") & "','" & Replace(Def.Qz, "'", "''") & "','" & Replace(Def.Zj, "'", "''") & "'," & Def.Lshws & "," & Def.Dqlsh & ")")
            End If
            Return Def
        End Function

        ''' <summary>
        ''' 把中间部分的定义换成实际的值（日期用传入的日期，机器编号用当前机器编号）
        ''' </summary>
        Public Function Get_Zj_Val(ByVal Zj As String, ByVal Rq As Date) As String
            Dim s As String = IIf(Zj Is Nothing, "", Zj)
            ' A middle part set to 无 yields nothing.
            s = s.Replace("无", "")
            ' The order is required: 年月日 must be replaced before 年月 and 年, or 年 would turn 年月日
            ' into yyyy月日. "机器编号+年月日" becomes the machine number followed by yyyyMMdd, with the +
            ' removed.
            s = s.Replace("年月日", Rq.ToString("yyyyMMdd"))
            s = s.Replace("年月", Rq.ToString("yyyyMM"))
            s = s.Replace("年", Rq.ToString("yyyy"))
            ' With no current machine number set, that part becomes empty.
            s = s.Replace("机器编号", IIf(OC_Curr_jqbh Is Nothing, "", OC_Curr_jqbh))
            s = s.Replace("+", "")
            Return s
        End Function

        ''' <summary>
        ''' 单据编号的前面部分（前缀+中间）
        ''' </summary>
        Public Function Get_Djbh_Head(ByVal Def As _DJBH_Define, ByVal Rq As Date) As String
            Return Def.Qz & Get_Zj_Val(Def.Zj, Rq)
        End Function

        ''' <summary>
        ''' 取得新单据编号
        ''' </summary>
        ''' <param name="DjType">单据类型（YwDj_Type 的值）</param>
        ''' <param name="Set_Flag">True：取号并把当前流水号加1（保存单据时）；False：只显示下一个单据编号</param>
        ''' <param name="Lsh_Flag">True：返回完整的单据编号；False：只返回前缀+中间（不含流水号）</param>
        Public Function GetORSet_New_Djbh(ByVal DjType As String, Optional ByVal Set_Flag As Boolean = False, Optional ByVal Lsh_Flag As Boolean = True) As String
            Try
                Dim Def As _DJBH_Define = Read_Djbh_Define(DjType)
                ' The head always uses the current time, not the document's own date.
                Dim Head As String = Get_Djbh_Head(Def, Now)
                If Lsh_Flag = False Then Return Head
                Dim Lsh As Integer = Def.Dqlsh
                ' Qz "LS", Zj "年月日", Lshws 4 and Dqlsh 7 give "LS" + yyyyMMdd + "0007". PadLeft
                ' only pads, so serial 12345 with 4 digits stays "12345".
                Dim Djbh As String = Head & Lsh.ToString.PadLeft(Def.Lshws, "0"c)
                ' The preview writes nothing except the default definition that Read_Djbh_Define
                ' may insert.
                If Set_Flag = False Then Return Djbh
                '取号：跳过单据表中已用过的编号
                Dim TableName As String = Get_Djlx_TableName(DjType)
                ' Types with no table, such as 会员充值单, skip the existence check and take the stored
                ' serial as is.
                If TableName <> "" Then
                    Dim n As Integer = 0
                    ' The serial advances until the number is unused in the table, for at most
                    ' 100000 steps. Djbh_Exist returns False on a query error, so an error stops
                    ' the search at the current number.
                    While Djbh_Exist(TableName, Djbh) And n < 100000
                        Lsh += 1 : n += 1
                        Djbh = Head & Lsh.ToString.PadLeft(Def.Lshws, "0"c)
                    End While
                End If
                ' The stored value is the serial just handed out plus one, so after issuing 0009
                ' the next call starts at 10.
                CNmain.RunSql("update [单据编号定义] set 当前流水号=" & (Lsh + 1) & " where [单据类型]='" & Replace(DjType, "'", "''") & "'")
                Return Djbh
            Catch ex As Exception
                ' Any failure returns "", which callers must treat as "no number".
                MessageBox.Show("获取新的单据编号失败！" & vbCrLf & ex.Message, "提示")
                Return ""
            End Try
        End Function

        ''' <summary>
        ''' 流水号位数
        ''' </summary>
        Public Function Get_dj_End(ByVal DjType As String) As Integer
            Try
                ' Read_Djbh_Define already clamps the digit count to 1..10 and may insert the
                ' default definition; 4 is returned only when it throws.
                Return Read_Djbh_Define(DjType).Lshws
            Catch ex As Exception
                Return 4
            End Try
        End Function

        ''' <summary>
        ''' 单据类型对应的单据（总）表
        ''' </summary>
        Public Function Get_Djlx_TableName(ByVal DjType As String) As String
            Select Case DjType
                Case "零售单", "零售退货单" : Return "零售总表"
                Case "进货单", "进货差价调整单" : Return "进货总表"
                Case "进货待审核单" : Return "进货待审核单总表"
                Case "批发单", "销售差价调整单" : Return "批发总表"
                Case "批发待审核单" : Return "批发待审核单总表"
                ' These types use their own name as the table name. Types not listed here, such as
                ' 预收款单, 预付款单 and 会员充值单, give "".
                Case "盘点单", "盘点待审核单", "报损单", "报损待审核单", "报溢单", "报溢待审核单", "转仓单", "转仓待审核单", "调拨单", "调拨待审核单", "收款单", "付款单", "其它收入", "费用支出"
                    Return DjType
                Case "促销单" : Return "商品促销单总表"
                Case Else : Return ""
            End Select
        End Function

        Private Function Djbh_Exist(ByVal TableName As String, ByVal Djbh As String) As Boolean
            Dim Rdr As OleDbDataReader = Nothing
            Try
                ' Only whether a row exists matters, so top 1 is enough; any error counts as "not
                ' used".
                CNmain.RunSql("select top 1 单据编号 from [" & TableName & "] where [单据编号]='" & Replace(Djbh, "'", "''") & "'", Rdr)
                Return Not IsNothing(Rdr) AndAlso Rdr.HasRows
            Catch ex As Exception
                Return False
            Finally
                If Not IsNothing(Rdr) Then Rdr.Close()
            End Try
        End Function
    End Module
End Namespace
