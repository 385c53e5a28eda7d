Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.ExcelProc
Imports WindowsApplication1.MyYgxx
''' <summary>
''' 供应商信息：记录(Gysxx)的读写、金额(应付)的增减、编号与流水号、导入导出。
''' 应付款 = 总金额 - 已付款 - 已预付 - 总去零
''' </summary>
Public Class Class_GYS
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '定义供应商联系人
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Structure _Lxr
        ''' <summary>
        ''' One contact person; _Gysxx holds three of these in Lxr, indexed 0 to 2, which map to the
        ''' numbered contact columns 1 to 3.
        ''' </summary>
        Dim Xm As String
        Dim Zw As String
        Dim Dh As String
        Dim Sj As String
        Dim Qq As String
        Dim Email As String
    End Structure
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '定义供应商信息
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Structure _Gysxx
        Dim Gysbh As String
        Dim Gysmc As String
        Dim Lb As String
        Dim StoreName As String
        Dim Dh As String
        Dim Sj As String
        Dim Cz As String
        Dim Email As String
        Dim Http As String
        Dim qq As String
        Dim Yb As String
        Dim Dz As String
        ''' <summary>
        ''' Khh0..Khh3 and Zh0..Zh3 are zero-based in code but map to the one-based columns
        ''' 开户行1..开户行4 and 帐号1..帐号4 in Read_Row, Field_Values_Sql and the Excel import.
        ''' </summary>
        Dim Khh0 As String
        Dim Khh1 As String
        Dim Khh2 As String
        Dim Khh3 As String
        Dim Zh0 As String
        Dim Zh1 As String
        Dim Zh2 As String
        Dim Zh3 As String
        Dim Sh As String
        Dim Bz As String
        Dim Jsfs As String
        Dim Fhfs As String
        Dim Jyfw As String
        Dim Xydj As String
        Dim Fkqx As Integer   '付款期限(天)
        ''' <summary>
        ''' The four amounts Zje, Zfk, Zyuf and Zql are read from the table, but Field_Values_Sql
        ''' never writes them on update; they change only through Gys_Je_Chg's increments or the
        ''' insert's zero values.
        ''' </summary>
        Dim Zje As Decimal    '总金额
        Dim Zfk As Decimal    '已付款
        Dim Zyuf As Decimal   '已预付
        Dim Zql As Decimal    '总去零
        ''' <summary>
        ''' Zyif is derived, never stored: Read_Row and Get_Gys_Je compute Zje - Zfk - Zyuf - Zql.
        ''' For example, 1000 - 300 - 200 - 50 gives 450.
        ''' </summary>
        Dim Zyif As Decimal   '应付款
        ''' <summary>
        ''' Lsh is the next unused serial. GYS_Init starts it at 1, and SetAndRet_New_GysLsh stores
        ''' the returned value plus one.
        ''' </summary>
        Dim Lsh As Integer    '供应商流水号(下一个要用的)
        Dim Stop_Flag As Boolean
        Dim Lxr() As _Lxr
    End Structure
    ''' <summary>
    ''' Gysxx is the shared working record. Gys_Read fills it, Check_info normalizes it,
    ''' Field_Values_Sql serializes it, and Gys_Add, Gys_Chg, the export and the import loop all
    ''' read or overwrite it. Callers must load or fill it immediately before calling those methods.
    ''' </summary>
    Public Gysxx As _Gysxx
    ''' <summary>
    ''' Gysxx_From_In_Struct is the import buffer. The mdb and Excel readers grow it one element per
    ''' accepted row, and 从文件导入供应商 then copies each element into Gysxx before adding it.
    ''' </summary>
    Public Gysxx_From_In_Struct() As _Gysxx

    ''' <summary>
    ''' SqlStr is shared by many methods; each one rebuilds it from scratch before running it, so
    ''' its old contents never matter.
    ''' </summary>
    Private SqlStr As String = ""

    ''' <summary>
    ''' Sql_Text prepares any value for use inside a quoted SQL literal. Concatenating with "" turns
    ''' Nothing into an empty string, and each single quote is doubled, so a'b becomes a''b.
    ''' </summary>
    Private Function Sql_Text(ByVal Val As Object) As String
        Return ("" & Val).Replace("'", "''")
    End Function

    Public Sub New()
        ' Every new instance starts with an empty record whose store is the current store.
        GYS_Init(Gysxx)
    End Sub

    ''' <summary>
    ''' GYS_Init resets a record to defaults: empty strings, zero amounts, Lsh = 1, not stopped, the
    ''' current store name, and a three-slot contact array. It is ByRef so it can reset either Gysxx
    ''' or a local record.
    ''' </summary>
    Public Sub GYS_Init(ByRef G As _Gysxx)
        G.Gysbh = ""
        G.Gysmc = ""
        G.Lb = ""
        G.StoreName = OC_Curr_StoreName
        G.Dh = ""
        G.Sj = ""
        G.Cz = ""
        G.Email = ""
        G.Http = ""
        G.qq = ""
        G.Yb = ""
        G.Dz = ""
        G.Khh0 = "" : G.Khh1 = "" : G.Khh2 = "" : G.Khh3 = ""
        G.Zh0 = "" : G.Zh1 = "" : G.Zh2 = "" : G.Zh3 = ""
        G.Sh = ""
        G.Bz = ""
        G.Jsfs = ""
        G.Fhfs = ""
        G.Jyfw = ""
        G.Xydj = ""
        G.Fkqx = 0
        G.Zje = 0
        G.Zfk = 0
        G.Zyuf = 0
        G.Zql = 0
        G.Zyif = 0
        G.Lsh = 1
        G.Stop_Flag = False
        ' Exactly three contact slots are created because Read_Row and Field_Values_Sql both index
        ' Lxr from 0 to 2.
        ReDim G.Lxr(2)
        For i As Integer = 0 To 2
            G.Lxr(i).Xm = "" : G.Lxr(i).Zw = "" : G.Lxr(i).Dh = ""
            G.Lxr(i).Sj = "" : G.Lxr(i).Qq = "" : G.Lxr(i).Email = ""
        Next
    End Sub

#Region "读取"
    ''' <summary>读取供应商到 Gysxx；找不到时 Gysxx 为空记录(Gysbh="")。Gysbh 为空时按 Gysmc 查找。</summary>
    Public Function Gys_Read(ByVal Gysbh As String, ByVal Gysmc As String) As Boolean
        Dim dc As OleDbDataReader = Nothing
        ' The record is reset first, so when the lookup fails or finds nothing, Gysxx is left as
        ' an empty record with Gysbh = "".
        GYS_Init(Gysxx)
        If Gysbh = "" And Gysmc = "" Then Return False
        Try
            ' The code takes precedence: the name is used for the lookup only when no code is
            ' given. When several suppliers share a name, the first row the reader returns wins.
            If Gysbh <> "" Then
                SqlStr = "select * from [供应商信息] where [供应商编号]='" & Sql_Text(Gysbh) & "'"
            Else
                SqlStr = "select * from [供应商信息] where [供应商]='" & Sql_Text(Gysmc) & "'"
            End If
            CNmain.RunSql(SqlStr, dc)
            ' Returning inside Try still runs Finally, so the reader is closed on every path.
            If dc.HasRows = False Then Return False
            dc.Read()
            Gysxx = Read_Row(dc)
            Return True
        Catch err As Exception
            MsgBox("读取供应商信息出错！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
            GYS_Init(Gysxx)
            Return False
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function

    ''' <summary>
    ''' Read_Row maps the current row of an already advanced reader into a fresh record. It is
    ''' shared by Gys_Read and the mdb import, so both see identical column handling, including the
    ''' computed Zyif.
    ''' </summary>
    Private Function Read_Row(ByVal dc As Object) As _Gysxx
        Dim K As _Gysxx = Nothing
        GYS_Init(K)
        K.Gysbh = OC_DbFiledVal_Ret_StrVal(dc("供应商编号"))
        K.Gysmc = OC_DbFiledVal_Ret_StrVal(dc("供应商"))
        K.Lb = OC_DbFiledVal_Ret_StrVal(dc("类别"))
        K.StoreName = OC_DbFiledVal_Ret_StrVal(dc("门店名称"))
        K.Dh = OC_DbFiledVal_Ret_StrVal(dc("电话"))
        K.Sj = OC_DbFiledVal_Ret_StrVal(dc("手机"))
        K.Cz = OC_DbFiledVal_Ret_StrVal(dc("传真"))
        K.Email = OC_DbFiledVal_Ret_StrVal(dc("Email"))
        K.Http = OC_DbFiledVal_Ret_StrVal(dc("http"))
        K.qq = OC_DbFiledVal_Ret_StrVal(dc("qq"))
        K.Yb = OC_DbFiledVal_Ret_StrVal(dc("邮编"))
        K.Dz = OC_DbFiledVal_Ret_StrVal(dc("地址"))
        K.Khh0 = OC_DbFiledVal_Ret_StrVal(dc("开户行1"))
        K.Khh1 = OC_DbFiledVal_Ret_StrVal(dc("开户行2"))
        K.Khh2 = OC_DbFiledVal_Ret_StrVal(dc("开户行3"))
        K.Khh3 = OC_DbFiledVal_Ret_StrVal(dc("开户行4"))
        K.Zh0 = OC_DbFiledVal_Ret_StrVal(dc("帐号1"))
        K.Zh1 = OC_DbFiledVal_Ret_StrVal(dc("帐号2"))
        K.Zh2 = OC_DbFiledVal_Ret_StrVal(dc("帐号3"))
        K.Zh3 = OC_DbFiledVal_Ret_StrVal(dc("帐号4"))
        K.Sh = OC_DbFiledVal_Ret_StrVal(dc("税号"))
        K.Bz = OC_DbFiledVal_Ret_StrVal(dc("备注"))
        K.Jsfs = OC_DbFiledVal_Ret_StrVal(dc("货款结算方式"))
        K.Fhfs = OC_DbFiledVal_Ret_StrVal(dc("发货方式"))
        K.Jyfw = OC_DbFiledVal_Ret_StrVal(dc("经营范围"))
        K.Xydj = OC_DbFiledVal_Ret_StrVal(dc("信用等级"))
        ' The payment term in days. Gys_Read_Fkqx reads the same column as text.
        K.Fkqx = OC_DbFiledVal_Ret_IntegetVal(dc("付款期限"))
        K.Zje = OC_DbFiledVal_Ret_DecimalVal(dc("总金额"))
        K.Zfk = OC_DbFiledVal_Ret_DecimalVal(dc("已付款"))
        K.Zyuf = OC_DbFiledVal_Ret_DecimalVal(dc("已预付"))
        K.Zql = OC_DbFiledVal_Ret_DecimalVal(dc("总去零"))
        K.Zyif = K.Zje - K.Zfk - K.Zyuf - K.Zql
        K.Lsh = OC_DbFiledVal_Ret_IntegetVal(dc("供应商流水号"))
        K.Stop_Flag = OC_DbFiledVal_Ret_BooleanVal(dc("停用"))
        For i As Integer = 0 To 2
            ' The contact column names are built from the loop index plus one, so i = 0 reads
            ' 联系人1, 联系人职务1 and so on.
            K.Lxr(i).Xm = OC_DbFiledVal_Ret_StrVal(dc("联系人" & (i + 1)))
            K.Lxr(i).Zw = OC_DbFiledVal_Ret_StrVal(dc("联系人职务" & (i + 1)))
            K.Lxr(i).Dh = OC_DbFiledVal_Ret_StrVal(dc("联系人电话" & (i + 1)))
            K.Lxr(i).Sj = OC_DbFiledVal_Ret_StrVal(dc("联系人手机" & (i + 1)))
            K.Lxr(i).Qq = OC_DbFiledVal_Ret_StrVal(dc("联系人qq" & (i + 1)))
            K.Lxr(i).Email = OC_DbFiledVal_Ret_StrVal(dc("联系人email" & (i + 1)))
        Next
        Return K
    End Function

    ''' <summary>读取供应商的某个字段(以文本返回)。Gysbh 为空时按 Gysmc 查找；找不到返回 ""。</summary>
    Public Function Gys_Read_Val(ByVal Gysbh As String, ByVal Gysmc As String, ByVal Field_Name As String) As String
        Dim dc As OleDbDataReader = Nothing
        If ("" & Gysbh) = "" And ("" & Gysmc) = "" Then Return ""
        Try
            If ("" & Gysbh) <> "" Then
                SqlStr = "select [" & Field_Name & "] from [供应商信息] where [供应商编号]='" & Sql_Text(Gysbh) & "'"
            Else
                SqlStr = "select [" & Field_Name & "] from [供应商信息] where [供应商]='" & Sql_Text(Gysmc) & "'"
            End If
            CNmain.RunSql(SqlStr, dc)
            If dc.HasRows = False Then Return ""
            dc.Read()
            ' Reading by ordinal 0 works because the query selects exactly one column.
            Return OC_DbFiledVal_Ret_StrVal(dc(0))
        Catch err As Exception
            MsgBox("读取供应商信息出错！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
            Return ""
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function

    ''' <summary>供应商的付款期限(天)，单据的付款期限=日期+此天数。</summary>
    Public Function Gys_Read_Fkqx(ByVal Gysbh As String) As Integer
        ' Gys_Read_Fkqx returns 0 when the value is missing or not numeric, for example when the
        ' supplier does not exist and Gys_Read_Val returns "".
        Dim v As String = Gys_Read_Val(Gysbh, "", "付款期限")
        If IsNumeric(v) Then Return CInt(v)
        Return 0
    End Function

    ''' <summary>按供应商名称取编号，找不到返回 ""。</summary>
    Public Function Get_Gys_BH(ByVal Gysmc_Val As Object) As String
        ' Both Nothing and DBNull are accepted, so a grid cell's value can be passed directly.
        If Gysmc_Val Is Nothing OrElse IsDBNull(Gysmc_Val) Then Return ""
        Dim Gysmc As String = "" & Gysmc_Val
        If Gysmc = "" Then Return ""
        Return Gys_Read_Val("", Gysmc, "供应商编号")
    End Function

    ''' <summary>供应商已停用时返回 True。</summary>
    Public Function Check_Stop_gysbh_FLag(ByVal Gysbh As String) As Boolean
        ' An empty code or an unknown supplier counts as not stopped; a database error also
        ' returns False after showing a message.
        If ("" & Gysbh) = "" Then Return False
        Dim dc As OleDbDataReader = Nothing
        Try
            CNmain.RunSql("select [停用] from [供应商信息] where [供应商编号]='" & Sql_Text(Gysbh) & "'", dc)
            If dc.HasRows = False Then Return False
            dc.Read()
            Return OC_DbFiledVal_Ret_BooleanVal(dc("停用"))
        Catch err As Exception
            MsgBox("检查供应商是否停用出错！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function

    ''' <summary>
    ''' is_Exist_Gysbh reports whether the code exists, by whether any row matches. On an error it
    ''' shows a message and returns False, so callers treat the code as free.
    ''' </summary>
    Public Function is_Exist_Gysbh(ByVal Gysbh As String) As Boolean
        Dim dc As OleDbDataReader = Nothing
        Try
            CNmain.RunSql("select [供应商编号] from [供应商信息] where [供应商编号]='" & Sql_Text(Gysbh) & "'", dc)
            Return dc.HasRows
        Catch err As Exception
            MsgBox("检测供应商编号是否存在:操作失败！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function

    ''' <summary>
    ''' Check_Exist_Gysmc checks for a duplicate name. Except_Gysbh excludes the record being
    ''' edited, so renaming a supplier does not collide with itself. Passing Nothing omits that
    ''' filter, while an empty string still adds it.
    ''' </summary>
    Public Function Check_Exist_Gysmc(ByVal Gysmc_Val As Object, Optional ByVal Except_Gysbh As String = Nothing) As Boolean
        Dim dc As OleDbDataReader = Nothing
        Dim Gysmc As String = IIf(Gysmc_Val Is Nothing OrElse IsDBNull(Gysmc_Val), "", "" & Gysmc_Val)
        If ("" & Gysmc) = "" Then Return False
        Try
            SqlStr = "select [供应商编号] from [供应商信息] where [供应商]='" & Sql_Text(Gysmc) & "'"
            If Except_Gysbh IsNot Nothing Then SqlStr &= " and [供应商编号]<>'" & Sql_Text(Except_Gysbh) & "'"
            CNmain.RunSql(SqlStr, dc)
            Return dc.HasRows
        Catch err As Exception
            MsgBox("检测供应商名称是否存在:操作失败！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function
#End Region

#Region "金额"
    ''' <summary>
    ''' 取供应商金额：总金额、已付款、已预付、总去零，以及应付款(=总金额-已付款-已预付-总去零)。
    ''' 供应商不存在时全为0。
    ''' </summary>
    Public Sub Get_Gys_Je(ByVal Gysbh As String, ByRef Zje As Decimal, ByRef Yfk As Decimal, ByRef Yuf As Decimal, ByRef Zql As Decimal, ByRef Yfzk As Decimal)
        Dim dc As OleDbDataReader = Nothing
        ' All outputs are zeroed first, so an empty code, a missing supplier or a read error all
        ' return zeros.
        Zje = 0 : Yfk = 0 : Yuf = 0 : Zql = 0 : Yfzk = 0
        If ("" & Gysbh) = "" Then Exit Sub
        Try
            CNmain.RunSql("select [总金额],[已付款],[已预付],[总去零] from [供应商信息] where [供应商编号]='" & Sql_Text(Gysbh) & "'", dc)
            If dc.HasRows = False Then Exit Sub
            dc.Read()
            Zje = OC_DbFiledVal_Ret_DecimalVal(dc("总金额"))
            Yfk = OC_DbFiledVal_Ret_DecimalVal(dc("已付款"))
            Yuf = OC_DbFiledVal_Ret_DecimalVal(dc("已预付"))
            Zql = OC_DbFiledVal_Ret_DecimalVal(dc("总去零"))
            Yfzk = Zje - Yfk - Yuf - Zql
        Catch err As Exception
            MsgBox("读取供应商金额出错！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Sub

    ''' <summary>
    ''' 供应商金额增减(都是增量)：总金额、已付款、已预付、总去零。
    ''' 由业务单据在其事务内调用，失败返回 False 由调用者回滚。
    ''' </summary>
    Public Function Gys_Je_Chg(ByVal Gysbh As String, ByVal Zje As Decimal, ByVal Yfk As Decimal, ByVal Yuf As Decimal, ByVal Zql As Decimal) As Boolean
        ' Gys_Je_Chg adds deltas rather than setting totals. The update runs through
        ' CNmain.RunSql, which also runs the insert inside Gys_Add's open transaction.
        Try
            If ("" & Gysbh) = "" Then
                MsgBox("供应商编号为空，不能更新供应商的金额！", MsgBoxStyle.Critical)
                Return False
            End If
            ' Each delta is wrapped in parentheses so a negative value still forms valid SQL. For
            ' example, deltas of 500 paid and -50 rounding produce [已付款]+(500) and [总去零]+(-50).
            ' The balance, derived in Read_Row, then falls by 450.
            SqlStr = "update [供应商信息] set [总金额]=[总金额]+(" & Zje & "),[已付款]=[已付款]+(" & Yfk & ")" &
                     ",[已预付]=[已预付]+(" & Yuf & "),[总去零]=[总去零]+(" & Zql & ")" &
                     " where [供应商编号]='" & Sql_Text(Gysbh) & "'"
            CNmain.RunSql(SqlStr)
            Return True
        Catch err As Exception
            MsgBox("更新供应商金额出错！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 上期欠款：供应商当前应付款减去本单(若已保存)带来的应付，返回“欠款:xx元”。
    ''' </summary>
    Public Function Get_Sqqk(ByVal Gysbh As String, ByVal Djbh As String) As String
        ' Get_Sqqk returns the previous balance. It starts from the supplier's current payable and
        ' subtracts this document's payable only when a valid, saved purchase document with this
        ' code and this supplier exists.
        If ("" & Gysbh) = "" Then Return ""
        Dim Zje, Yfk, Yuf, Zql, Yfzk As Decimal
        ' For example, a current payable of 800 and a saved document payable of 300 give
        ' "欠款:500元", formatted with LOA_Str_dj_xsd. For an unsaved document, the full 800 is
        ' shown.
        Get_Gys_Je(Gysbh, Zje, Yfk, Yuf, Zql, Yfzk)
        Dim dc As OleDbDataReader = Nothing
        Try
            If ("" & Djbh) <> "" Then
                CNmain.RunSql("select [应付款] from [进货总表] where [单据编号]='" & Sql_Text(Djbh) & "' and [供应商编号]='" & Sql_Text(Gysbh) & "' and [作废]='" & Sql_Text(YwDj_Zt.YXDJ) & "'", dc)
                If dc.HasRows Then
                    dc.Read()
                    Yfzk -= OC_DbFiledVal_Ret_DecimalVal(dc("应付款"))
                End If
            End If
        Catch err As Exception
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
        Return "欠款:" & Yfzk.ToString(LOA_Str_dj_xsd) & "元"
    End Function
#End Region

#Region "编号与流水号"
    ''' <summary>新供应商编号：取(该类别的)最大编号加1，跳过已存在的编号；不能生成时返回 ""。</summary>
    Public Function Get_gys_New_gysbh(ByVal Gyslb As String) As String
        ' Get_gys_New_gysbh proposes a new supplier code. It starts from the greatest existing
        ' code in descending sort order, within the category when one is given, and increments it
        ' with OC_Bh_Add_1. It does not reserve the code.
        Dim dc As OleDbDataReader = Nothing
        Dim Old_bh As String = ""
        Dim New_bh As String = ""
        Try
            SqlStr = "select top 1 [供应商编号] from [供应商信息] "
            If Gyslb <> "" Then SqlStr &= " where [类别]='" & Sql_Text(Gyslb) & "'"
            SqlStr &= " order by [供应商编号] desc"
            CNmain.RunSql(SqlStr, dc)
            ' When the category has no suppliers yet, the method retries across all categories.
            ' When the table is empty, the first code is G0001.
            If Not dc.HasRows Then
                dc.Close() : dc = Nothing
                If Gyslb <> "" Then Return Get_gys_New_gysbh("")
                Return "G0001"
            End If
            dc.Read()
            Old_bh = OC_DbFiledVal_Ret_StrVal(dc("供应商编号")).Trim
            ' The reader is closed before the loop because is_Exist_Gysbh issues its own queries.
            dc.Close() : dc = Nothing
            Do
                New_bh = OC_Bh_Add_1(Old_bh)
                ' The method stops when OC_Bh_Add_1 cannot produce a different code, which avoids
                ' an endless loop on codes that do not end in digits.
                If New_bh = "" Or New_bh = Old_bh Then
                    MessageBox.Show("最大的供应商编号 " & Old_bh & " 的后面不是数字，不能生成新编号！", "提示")
                    Return ""
                End If
                ' This loop matters when filtering by category: the code after the category's
                ' highest may already belong to another category, so it keeps advancing until
                ' is_Exist_Gysbh finds a free one.
                If Not is_Exist_Gysbh(New_bh) Then Exit Do
                Old_bh = New_bh
            Loop
            Return New_bh
        Catch err As Exception
            MsgBox("获取新供应商编号出错！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
            Return ""
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function

    ''' <summary>供应商流水号：该供应商的下一张进货单的流水号(不占用)。</summary>
    Public Function Get_New_GysLsh(ByVal Gysbh As String) As String
        ' Get_New_GysLsh only peeks at the next serial. A missing, non-numeric or less-than-1
        ' stored value all yield 1, formatted with OC_format_Lsh.
        If ("" & Gysbh) = "" Then Return ""
        Dim v As String = Gys_Read_Val(Gysbh, "", "供应商流水号")
        Dim n As Integer = 1
        If IsNumeric(v) Then n = CInt(v)
        If n < 1 Then n = 1
        Return n.ToString(OC_format_Lsh)
    End Function

    ''' <summary>占用并返回供应商流水号(供应商流水号加1)。</summary>
    Public Function SetAndRet_New_GysLsh(ByVal Gysbh As String) As String
        ' For an empty code, the method returns 0 formatted with OC_format_Lsh and reserves
        ' nothing.
        If ("" & Gysbh) = "" Then Return 0.ToString(OC_format_Lsh)
        ' Read then write: if the stored serial is 7, the method returns 7 formatted and stores 8.
        ' An update error is only reported, so the same serial can be handed out again.
        Dim Ret As String = Get_New_GysLsh(Gysbh)
        Try
            CNmain.RunSql("update [供应商信息] set [供应商流水号]=" & (CInt(Ret) + 1) & " where [供应商编号]='" & Sql_Text(Gysbh) & "'")
        Catch err As Exception
            MsgBox("更新供应商流水号出错！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
        End Try
        Return Ret
    End Function

    ''' <summary>进货当日流水号：该日已保存进货单的最大当日流水号加1(不占用)。</summary>
    Public Function Get_New_jhdrLsh(ByVal Rq As Date) As String
        ' The daily serial is the maximum of the day's saved purchase documents plus one. It is
        ' not reserved until a document with that serial is saved.
        Return Get_Drlsh("进货总表", Rq).ToString(OC_format_Lsh)
    End Function

    ''' <summary>占用并返回进货当日流水号，同时记入[当日流水号]表。</summary>
    Public Function SetAndRet_New_jhdrLsh(ByVal Rq As Date) As String
        ' SetAndRet_New_jhdrLsh writes the computed number into every row of [当日流水号], because the
        ' update has no condition. Errors are swallowed, so the returned value does not depend on
        ' that write.
        Dim n As Integer = Get_Drlsh("进货总表", Rq)
        Try
            CNmain.RunSql("update [当日流水号] set [进货当日流水号]=" & n)
        Catch err As Exception
        End Try
        Return n.ToString(OC_format_Lsh)
    End Function

    ''' <summary>
    ''' Get_Drlsh is shared so other classes can compute daily serials for any table with [日期] and
    ''' [当日流水号] columns. Every failure falls back to 1.
    ''' </summary>
    Friend Shared Function Get_Drlsh(ByVal Table As String, ByVal Rq As Date) As Integer
        Dim dc As OleDbDataReader = Nothing
        Try
            Dim d1 As Date = Rq.Date
            ' The range runs from the day's midnight to one second before the next midnight, so
            ' every time within the given date is included.
            Dim d2 As Date = Rq.Date.AddDays(1).AddSeconds(-1)
            CNmain.RunSql("select max([当日流水号]) as lsh from [" & Table & "] where [日期] between ###" & d1.ToString(OC_format_DateTime) & "### and ###" & d2.ToString(OC_format_DateTime) & "###", dc)
            If dc.HasRows = False Then Return 1
            dc.Read()
            Return OC_DbFiledVal_Ret_IntegetVal(dc("lsh")) + 1
        Catch err As Exception
            Return 1
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function
#End Region

#Region "增加、更改、删除"
    ''' <summary>
    ''' Check_info validates and normalizes Gysxx in place before add or change. It trims the code
    ''' and name and rejects either when empty, clamps a negative payment term to 0, defaults the
    ''' store to 所有门店, and guarantees three contact slots for Field_Values_Sql.
    ''' </summary>
    Private Function Check_info() As Boolean
        Gysxx.Gysbh = ("" & Gysxx.Gysbh).Trim
        Gysxx.Gysmc = ("" & Gysxx.Gysmc).Trim
        If Gysxx.Gysbh = "" Then
            MsgBox("供应商编号不能为空，操作失败！", MsgBoxStyle.Information)
            Return False
        End If
        If Gysxx.Gysmc = "" Then
            MsgBox("供应商名称不能为空，操作失败！", MsgBoxStyle.Information)
            Return False
        End If
        If Gysxx.Fkqx < 0 Then Gysxx.Fkqx = 0
        If ("" & Gysxx.StoreName) = "" Then Gysxx.StoreName = "所有门店"
        ' ReDim Preserve keeps any existing contacts while extending a missing or short array to
        ' indices 0 to 2.
        If IsNothing(Gysxx.Lxr) OrElse Gysxx.Lxr.GetUpperBound(0) < 2 Then ReDim Preserve Gysxx.Lxr(2)
        Return True
    End Function

    ''' <summary>
    ''' Field_Values_Sql builds parallel column-name and value lists from Gysxx. For an insert it
    ''' returns "(cols) values (vals)". For an update it returns "[col]=val" pairs that omit the
    ''' amounts and the serial, so Gys_Chg can never overwrite balances or the next serial.
    ''' </summary>
    Private Function Field_Values_Sql(ByVal Insert_Flag As Boolean) As String
        Dim Names As New List(Of String)
        Dim Vals As New List(Of String)
        Names.Add("供应商编号") : Vals.Add("'" & Sql_Text(Gysxx.Gysbh) & "'")
        Names.Add("供应商") : Vals.Add("'" & Sql_Text(Gysxx.Gysmc) & "'")
        Names.Add("类别") : Vals.Add("'" & Sql_Text(Gysxx.Lb) & "'")
        Names.Add("门店名称") : Vals.Add("'" & Sql_Text(Gysxx.StoreName) & "'")
        Names.Add("电话") : Vals.Add("'" & Sql_Text(Gysxx.Dh) & "'")
        Names.Add("手机") : Vals.Add("'" & Sql_Text(Gysxx.Sj) & "'")
        Names.Add("传真") : Vals.Add("'" & Sql_Text(Gysxx.Cz) & "'")
        Names.Add("Email") : Vals.Add("'" & Sql_Text(Gysxx.Email) & "'")
        Names.Add("http") : Vals.Add("'" & Sql_Text(Gysxx.Http) & "'")
        Names.Add("qq") : Vals.Add("'" & Sql_Text(Gysxx.qq) & "'")
        Names.Add("邮编") : Vals.Add("'" & Sql_Text(Gysxx.Yb) & "'")
        Names.Add("地址") : Vals.Add("'" & Sql_Text(Gysxx.Dz) & "'")
        Names.Add("开户行1") : Vals.Add("'" & Sql_Text(Gysxx.Khh0) & "'")
        Names.Add("开户行2") : Vals.Add("'" & Sql_Text(Gysxx.Khh1) & "'")
        Names.Add("开户行3") : Vals.Add("'" & Sql_Text(Gysxx.Khh2) & "'")
        Names.Add("开户行4") : Vals.Add("'" & Sql_Text(Gysxx.Khh3) & "'")
        Names.Add("帐号1") : Vals.Add("'" & Sql_Text(Gysxx.Zh0) & "'")
        Names.Add("帐号2") : Vals.Add("'" & Sql_Text(Gysxx.Zh1) & "'")
        Names.Add("帐号3") : Vals.Add("'" & Sql_Text(Gysxx.Zh2) & "'")
        Names.Add("帐号4") : Vals.Add("'" & Sql_Text(Gysxx.Zh3) & "'")
        Names.Add("税号") : Vals.Add("'" & Sql_Text(Gysxx.Sh) & "'")
        Names.Add("备注") : Vals.Add("'" & Sql_Text(Gysxx.Bz) & "'")
        Names.Add("货款结算方式") : Vals.Add("'" & Sql_Text(Gysxx.Jsfs) & "'")
        Names.Add("发货方式") : Vals.Add("'" & Sql_Text(Gysxx.Fhfs) & "'")
        Names.Add("经营范围") : Vals.Add("'" & Sql_Text(Gysxx.Jyfw) & "'")
        Names.Add("信用等级") : Vals.Add("'" & Sql_Text(Gysxx.Xydj) & "'")
        Names.Add("付款期限") : Vals.Add(CInt(Gysxx.Fkqx).ToString)
        ' The stop flag is written as an unquoted boolean literal, not a quoted string.
        Names.Add("停用") : Vals.Add(IIf(Gysxx.Stop_Flag, "true", "false"))
        For i As Integer = 0 To 2
            Names.Add("联系人" & (i + 1)) : Vals.Add("'" & Sql_Text(Gysxx.Lxr(i).Xm) & "'")
            Names.Add("联系人职务" & (i + 1)) : Vals.Add("'" & Sql_Text(Gysxx.Lxr(i).Zw) & "'")
            Names.Add("联系人电话" & (i + 1)) : Vals.Add("'" & Sql_Text(Gysxx.Lxr(i).Dh) & "'")
            Names.Add("联系人手机" & (i + 1)) : Vals.Add("'" & Sql_Text(Gysxx.Lxr(i).Sj) & "'")
            Names.Add("联系人qq" & (i + 1)) : Vals.Add("'" & Sql_Text(Gysxx.Lxr(i).Qq) & "'")
            Names.Add("联系人email" & (i + 1)) : Vals.Add("'" & Sql_Text(Gysxx.Lxr(i).Email) & "'")
        Next
        ' Only inserts set the serial and the four amounts. Every new supplier starts at zero, and
        ' any opening balance is recorded separately by Gys_Save_qc_dj.
        If Insert_Flag Then
            ' A serial below 1 is stored as 1, matching Get_New_GysLsh's lower bound.
            Names.Add("供应商流水号") : Vals.Add(IIf(Gysxx.Lsh < 1, 1, Gysxx.Lsh).ToString)
            Names.Add("总金额") : Vals.Add("0")
            Names.Add("已付款") : Vals.Add("0")
            Names.Add("已预付") : Vals.Add("0")
            Names.Add("总去零") : Vals.Add("0")
            Return "(" & String.Join(",", Names.ToArray) & ") values (" & String.Join(",", Vals.ToArray) & ")"
        End If
        Dim Sets As New List(Of String)
        For i As Integer = 0 To Names.Count - 1
            Sets.Add("[" & Names(i) & "]=" & Vals(i))
        Next
        Return String.Join(",", Sets.ToArray)
    End Function

    ''' <summary>
    ''' 增加供应商(数据在 Gysxx)。手工增加时检查编号、名称；期初建帐状态或旧版导入时，
    ''' Gysxx.Zje 作为期初应付，生成期初单(Gys_Save_qc_dj)。
    ''' </summary>
    Public Function Gys_Add(ByVal Add_Type As String) As Boolean
        ' Gys_Add inserts Gysxx. Add_Type controls prompting: for 导入供应商 a duplicate code fails
        ' silently, for both import types the duplicate-name question is skipped, and only manual
        ' adds are written to the system log.
        If Check_info() = False Then Return False
        If is_Exist_Gysbh(Gysxx.Gysbh) = True Then
            If Add_Type <> "导入供应商" Then MsgBox("供应商编号:" & Gysxx.Gysbh & " 已存在，增加失败！", MsgBoxStyle.Information)
            Return False
        End If
        If Add_Type <> "导入供应商" And Add_Type <> "旧版导入" Then
            If Check_Exist_Gysmc(Gysxx.Gysmc) = True Then
                If MsgBox("供应商名称:" & Gysxx.Gysmc & " 已存在，您确认要增加这个供应商吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return False
            End If
        End If
        ' The opening-balance document is created only when Zje is nonzero and either the
        ' opening-balance flag is 1 or the add comes from an import. In those cases Zje carries
        ' the opening payable, not a running total.
        Dim Qc_Flag As Boolean = (LOA_Int_qcjz_flag = 1 Or Add_Type = "旧版导入" Or Add_Type = "导入供应商") And Gysxx.Zje <> 0
        ' The insert, the opening document and the category insert share one transaction, so a
        ' failure in any of them rolls all of them back.
        CNmain.BeginTransaction()
        Try
            CNmain.RunSql("insert into [供应商信息] " & Field_Values_Sql(True))
            If Qc_Flag Then
                ' The supplier code is passed as both the first and second argument.
                If Gys_Save_qc_dj(Gysxx.Gysbh, Gysxx.Gysbh, Gysxx.Zje) = False Then
                    CNmain.Rollback()
                    Return False
                End If
            End If
            If Gysxx.Lb <> "" Then Lb_Add_IfNot_Exist(Gysxx.Lb)
            CNmain.Commit()
            If Add_Type <> "导入供应商" And Add_Type <> "旧版导入" Then Sysrec_Add(Now, OC_Curr_Gh, "增加供应商:" & Gysxx.Gysbh)
            Return True
        Catch err As Exception
            CNmain.Rollback()
            MsgBox("供应商增加失败！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Lb_Add_IfNot_Exist adds a supplier category to [类别] if it is missing, placing it after the
    ''' current highest [顺序]. It has no Catch, so errors propagate to the caller's transaction
    ''' handling.
    ''' </summary>
    Private Sub Lb_Add_IfNot_Exist(ByVal Lb As String)
        Dim dc As OleDbDataReader = Nothing
        Try
            CNmain.RunSql("select [类别] from [类别] where [项目]='供应商' and [类别]='" & Sql_Text(Lb) & "'", dc)
            Dim Has As Boolean = dc.HasRows
            ' The first reader is closed before the next query reuses dc.
            dc.Close() : dc = Nothing
            If Not Has Then
                Dim n As Integer = 1
                CNmain.RunSql("select max([顺序]) as px from [类别] where [项目]='供应商'", dc)
                If dc.Read() Then n = OC_DbFiledVal_Ret_IntegetVal(dc("px")) + 1
                dc.Close() : dc = Nothing
                CNmain.RunSql("insert into [类别] (顺序,类别,类别层次,项目) values (" & n & ",'" & Sql_Text(Lb) & "',1,'供应商')")
            End If
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Sub

    ''' <summary>
    ''' 更改供应商(新数据在 Gysxx)，Sou_Gysbh 为原编号。编号改变时同时更新各业务单据中的供应商编号。
    ''' </summary>
    Public Function Gys_Chg(ByVal Sou_Gysbh As String, ByVal Sou_Gysmc As String) As Boolean
        ' Gys_Chg saves the edited Gysxx over the row whose code is Sou_Gysbh. It verifies that
        ' the new code is free, that the old row still exists and that the user accepts a
        ' duplicate name, then updates, cascades a code change and refreshes the opening document,
        ' all in one transaction.
        If ("" & Sou_Gysbh) = "" Then Return False
        If Check_info() = False Then Return False
        ' The comparison uses ToUpper, so a change that differs only in letter case is not checked
        ' as a new code.
        If Sou_Gysbh.ToUpper <> Gysxx.Gysbh.ToUpper Then
            If is_Exist_Gysbh(Gysxx.Gysbh) = True Then
                MsgBox("供应商编号:" & Gysxx.Gysbh & " 已存在，更改失败！", MsgBoxStyle.Information)
                Return False
            End If
        End If
        ' This catches a row deleted or renamed by another user since the form loaded.
        If is_Exist_Gysbh(Sou_Gysbh) = False Then
            MsgBox(Sou_Gysbh & " 不存在(可能已被其它用户删除或修改)，操作不成功！", MsgBoxStyle.Information)
            Return False
        End If
        If Gysxx.Gysmc <> Sou_Gysmc Then
            If Check_Exist_Gysmc(Gysxx.Gysmc, Sou_Gysbh) = True Then
                If MsgBox("供应商名称:" & Gysxx.Gysmc & " 已存在，您确认要更改吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return False
            End If
        End If
        Dim Old_Zje As Decimal = 0
        Dim tmp As Decimal
        ' The stored total is read before the update so the method can tell whether the edited Zje
        ' differs. tmp receives the outputs that are not needed.
        Get_Gys_Je(Sou_Gysbh, Old_Zje, tmp, tmp, tmp, tmp)

        CNmain.BeginTransaction()
        Try
            CNmain.RunSql("update [供应商信息] set " & Field_Values_Sql(False) & " where [供应商编号]='" & Sql_Text(Sou_Gysbh) & "'")
            ' Under Option Compare Text this comparison ignores case. A real code change rewrites
            ' the code in the related tables inside the same transaction.
            If Sou_Gysbh <> Gysxx.Gysbh Then Gys_Chg_Gysbh(Sou_Gysbh, Gysxx.Gysbh)
            ' In opening-balance mode, a changed Zje regenerates the opening document with the new
            ' amount. Outside that mode, the edited Zje is ignored, because the update omits
            ' amounts.
            If LOA_Int_qcjz_flag = 1 And Gysxx.Zje <> Old_Zje Then
                If Gys_Save_qc_dj(Gysxx.Gysbh, Gysxx.Gysbh, Gysxx.Zje) = False Then
                    CNmain.Rollback()
                    Return False
                End If
            End If
            If Gysxx.Lb <> "" Then Lb_Add_IfNot_Exist(Gysxx.Lb)
            CNmain.Commit()
            Sysrec_Add(Now, OC_Curr_Gh, "更改供应商:" & Sou_Gysbh & IIf(Sou_Gysbh <> Gysxx.Gysbh, "->" & Gysxx.Gysbh, ""))
            Return True
        Catch err As Exception
            CNmain.Rollback()
            MsgBox("供应商更改失败！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>供应商编号改变：各表中的供应商编号一起改。</summary>
    Private Sub Gys_Chg_Gysbh(ByVal SouGysbh As String, ByVal NewGysbh As String)
        ' Gys_Chg_Gysbh expects to run inside Gys_Chg's transaction. Any failed update throws to
        ' Gys_Chg, which rolls the whole change back.
        Dim S As String = Sql_Text(SouGysbh), N As String = Sql_Text(NewGysbh)
        For Each T As String In New String() {"进货总表", "进货待审核单总表", "wj进货单价", "结帐表_供应商"}
            CNmain.RunSql("update [" & T & "] set [供应商编号]='" & N & "' where [供应商编号]='" & S & "'")
        Next
        ' These three tables can reference suppliers or other party types, so only rows whose type
        ' is 供应商 are changed.
        For Each T As String In New String() {"付款单", "其它收入", "费用支出"}
            CNmain.RunSql("update [" & T & "] set [单位类型_单位编号]='" & N & "' where [单位类型]='供应商' and [单位类型_单位编号]='" & S & "'")
        Next
        '期初单的单据编号随供应商编号
        CNmain.RunSql("update [进货总表] set [单据编号]='QCJZ_" & N & "' where [单据编号]='QCJZ_" & S & "'")
        ' Opening documents are keyed QCJZ_ plus the supplier code, so they are renamed to stay
        ' linked to the new code.
        CNmain.RunSql("update [付款单] set [单据类型_单据编号]='QCJZ_" & N & "' where [单据类型_单据编号]='QCJZ_" & S & "'")
    End Sub

    ''' <summary>删除供应商：有业务单据或欠款的供应商不能删除。</summary>
    Public Function Gys_Del(ByVal Gysbh() As String) As Boolean
        ' Gys_Del processes each selected code independently. A code in use by a real document is
        ' skipped with a message, and an outstanding payable needs confirmation. The result is
        ' True only if every non-empty code was deleted.
        If IsNothing(Gysbh) OrElse Gysbh.GetUpperBound(0) = -1 Then MsgBox("请先选择一个供应商！", MsgBoxStyle.Information) : Return False
        Dim dc As OleDbDataReader = Nothing
        Dim All_Ok As Boolean = True
        Try
            For i As Integer = 0 To Gysbh.GetUpperBound(0)
                If ("" & Gysbh(i)) = "" Then Continue For
                Dim S As String = Sql_Text(Gysbh(i))
                Dim Used As String = ""
                For Each T As String In New String() {"进货总表", "进货待审核单总表"}
                    ' The opening document QCJZ_ plus the code is excluded, because it is deleted
                    ' along with the supplier and does not count as business use.
                    CNmain.RunSql("select top 1 [单据编号] from [" & T & "] where [供应商编号]='" & S & "' and [单据编号]<>'QCJZ_" & S & "'", dc)
                    If dc.HasRows Then Used = T
                    dc.Close() : dc = Nothing
                    If Used <> "" Then Exit For
                Next
                If Used = "" Then
                    For Each T As String In New String() {"付款单", "其它收入", "费用支出"}
                        CNmain.RunSql("select top 1 [单据编号] from [" & T & "] where [单位类型]='供应商' and [单位类型_单位编号]='" & S & "'" & IIf(T = "付款单", " and [单据类型_单据编号]<>'QCJZ_" & S & "'", ""), dc)
                        If dc.HasRows Then Used = T
                        dc.Close() : dc = Nothing
                        If Used <> "" Then Exit For
                    Next
                End If
                If Used <> "" Then
                    MsgBox("供应商:" & Gysbh(i) & " 已有业务单据(" & Used & ")，不能删除！" & vbCrLf & vbCrLf & "注:如果只是不想再使用，可以将供应商设为【停用】", MsgBoxStyle.Information)
                    All_Ok = False
                    Continue For
                End If
                Dim Zje, Yfk, Yuf, Zql, Yfzk As Decimal
                Get_Gys_Je(Gysbh(i), Zje, Yfk, Yuf, Zql, Yfzk)
                ' For example, a supplier with 450 still payable asks for confirmation; answering
                ' No skips it and makes the final result False.
                If Yfzk <> 0 Then
                    If MsgBox("供应商:" & Gysbh(i) & " 还有应付款:" & Yfzk.ToString(LOA_Str_dj_xsd) & "，您确认要删除吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        All_Ok = False
                        Continue For
                    End If
                End If
                ' Each supplier gets its own transaction: the opening document, its payment
                ' details and payment, the price records and the supplier row are removed together
                ' or not at all.
                CNmain.BeginTransaction()
                Try
                    CNmain.RunSql("delete * from [进货总表] where [单据编号]='QCJZ_" & S & "'")
                    CNmain.RunSql("delete * from [付款单明细] where [单据编号] in (select [单据编号] from [付款单] where [单据类型_单据编号]='QCJZ_" & S & "')")
                    CNmain.RunSql("delete * from [付款单] where [单据类型_单据编号]='QCJZ_" & S & "'")
                    CNmain.RunSql("delete * from [wj进货单价] where [供应商编号]='" & S & "'")
                    CNmain.RunSql("delete * from [供应商信息] where [供应商编号]='" & S & "'")
                    CNmain.Commit()
                Catch ex As Exception
                    CNmain.Rollback()
                    ' Rethrowing reaches the outer Catch, which shows the error and returns False,
                    ' so the remaining codes in the array are not processed.
                    Throw
                End Try
                Sysrec_Add(Now, OC_Curr_Gh, "删除供应商:" & Gysbh(i))
            Next
            Return All_Ok
        Catch err As Exception
            MsgBox("删除供应商出错！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function
#End Region

#Region "窗口"
    ''' <summary>打开供应商窗口(更改或查看，按权限)；Gysbh 为空则打开空窗口。</summary>
    Public Function OPEN_window_GYS_Look(Optional ByVal Gysbh As String = "") As Boolean
        ' OPEN_window_GYS_Look opens the supplier form modally. Users holding the change
        ' permission get edit mode, and all others get view-only mode. Any exception returns False
        ' without a message.
        Try
            Dim Frm As New frmgys("" & Gysbh)
            Dim State As String = "查看供应商"
            If OC_Check_Ygqx("更改供应商", False, "") Then State = "更改供应商"
            If Frm.Set_Window_Work_State(State) = False Then
                Frm.Dispose()
                Return False
            End If
            Frm.ShowDialog()
            Frm.Dispose()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub OPEN_window_Gys_Add()
        Dim Frm As New frmgys("")
        If Frm.Set_Window_Work_State("增加供应商") = False Then
            Frm.Dispose()
            Exit Sub
        End If
        Frm.ShowDialog()
        Frm.Dispose()
        ' The supplier list cache is reloaded after the form closes, so a newly added supplier
        ' appears in lists.
        SysVal_read("供应商")
    End Sub

    ''' <summary>打开供应商查找窗口选一个供应商，返回其编号(取消返回 "")。</summary>
    Public Function Select_Bh() As String
        ' Select_Bh returns the first selected code only when the dialog returns OK with a
        ' non-empty selection; otherwise it returns "". Finally disposes the form on every return
        ' path.
        Dim Frm As New frmgys_Find
        If Frm Is Nothing OrElse Frm.IsDisposed Then Return ""
        Try
            If Frm.Set_Window_Work_State("单选") = False Then Return ""
            If Frm.ShowDialog() = DialogResult.OK Then
                If Not IsNothing(Frm.Select_gys_2) AndAlso Frm.Select_gys_2.GetUpperBound(0) >= 0 Then
                    SysVal_read("供应商")
                    Return Frm.Select_gys_2(0)
                End If
            End If
            Return ""
        Finally
            Frm.Dispose()
        End Try
    End Function
#End Region

#Region "列表"
    ''' <summary>所有供应商的编号、名称(供下拉框)，按编号排序；没有供应商时为空数组。</summary>
    Public ReadOnly Property Get_Gysxx_To_structBhMc() As ComboboxBhMc.Struct_BhMc()
        Get
            ' The property builds the list on each read. On an error it shows a message and
            ' returns the rows read so far.
            Dim L As New List(Of ComboboxBhMc.Struct_BhMc)
            Dim dc As OleDbDataReader = Nothing
            Try
                CNmain.RunSql("select [供应商编号],[供应商] from [供应商信息] order by [供应商编号]", dc)
                While dc.Read
                    Dim s As ComboboxBhMc.Struct_BhMc
                    s.Bh = OC_DbFiledVal_Ret_StrVal(dc("供应商编号"))
                    s.Mc = OC_DbFiledVal_Ret_StrVal(dc("供应商"))
                    L.Add(s)
                End While
            Catch err As Exception
                MsgBox("读取供应商列表出错！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
            Finally
                If Not IsNothing(dc) Then dc.Close()
            End Try
            Return L.ToArray
        End Get
    End Property
#End Region

#Region "导入、导出"
    ''' <summary>
    ''' 把选中的供应商导出到 fzdb_emp.mdb 的副本(导出供应商信息_时间.mdb)，可以再用“从mdb文件导入”导回。
    ''' </summary>
    Public Function 导出供应商到MDB(ByVal Gysbh() As String, Optional ByVal Prompt_flag As Boolean = True) As Integer
        ' The export returns the number exported, or -1 when the array is Nothing, the user
        ' declines or aborts, the template is missing, or an unexpected error occurs. An empty
        ' array exports nothing and returns 0.
        Dim CncopyDB As MyDB = Nothing
        Dim SaveFilename As String
        Dim Out_Count As Integer = 0
        If IsNothing(Gysbh) Then Return -1
        If Prompt_flag Then
            If MessageBox.Show("您现在确认要把这些供应商导出生成mdb文件吗？" & vbCrLf & "复制生成的mdb文件，可以导入回到软件里" & vbCrLf & "导入方法:【供应商信息】-按钮【工具】-【从mdb文件导入】", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then Return -1
        End If
        ' The timestamp in the file name keeps repeated exports from overwriting each other.
        SaveFilename = Get_Output_Path() & "\导出供应商信息_" & Now.ToString("yyyyMMddHHmmss") & ".mdb"
        Try
            If System.IO.File.Exists(Application.StartupPath & "\" & Main_Mdb_EMP_Filename) = False Then
                MessageBox.Show("在软件路径 " & Application.StartupPath & " 里缺少 " & Main_Mdb_EMP_Filename & " 文件！", "提示")
                Return -1
            End If
            ' The empty template database is copied and then opened, so the export file has the
            ' tables the mdb import reads back.
            System.IO.File.Copy(Application.StartupPath & "\" & Main_Mdb_EMP_Filename, SaveFilename, True)
            CncopyDB = New MyDB
            CncopyDB.OpenDb("access", SaveFilename, "admin", Mdb_Pass, "")
            For k As Integer = 0 To Gysbh.GetUpperBound(0)
                If ("" & Gysbh(k)) = "" Then Continue For
                ' Gys_Read overwrites the shared Gysxx, which Field_Values_Sql then serializes;
                ' after the export, Gysxx holds the last supplier read.
                If Gys_Read(Gysbh(k), "") = False Then
                    If MessageBox.Show("不能找到供应商:" & Gysbh(k) & " ，您要继续导出吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then Return -1
                    Continue For
                End If
                Try
                    ' The payable is saved before the insert, which writes zero amounts. The
                    ' update then stores it as 总金额, while the other amounts stay 0.
                    Dim Zyif As Decimal = Gysxx.Zyif
                    CncopyDB.RunSql("insert into [供应商信息] " & Field_Values_Sql(True))
                    '应付款作为期初金额写入总金额，导入时据此生成期初单
                    CncopyDB.RunSql("update [供应商信息] set [总金额]=" & Zyif & " where [供应商编号]='" & Sql_Text(Gysxx.Gysbh) & "'")
                    If Gysxx.Lb <> "" Then
                        ' Deleting before inserting keeps a category shared by several exported
                        ' suppliers to a single row; its order is the position of the last
                        ' supplier that used it.
                        CncopyDB.RunSql("delete * from [类别] where [项目]='供应商' and [类别]='" & Sql_Text(Gysxx.Lb) & "'")
                        CncopyDB.RunSql("insert into [类别] (顺序,类别,类别层次,项目) values (" & (k + 1) & ",'" & Sql_Text(Gysxx.Lb) & "',1,'供应商')")
                    End If
                    Out_Count += 1
                Catch ex As Exception
                    If MessageBox.Show("供应商:" & Gysbh(k) & " 导出失败，您要继续导出吗？" & vbCrLf & ex.Message, "提示", MessageBoxButtons.YesNo) = DialogResult.No Then Return -1
                End Try
            Next
            If Prompt_flag Then
                If Out_Count > 0 Then
                    MessageBox.Show("导出成功，共导出了 " & Out_Count.ToString & " 个供应商!" & vbCrLf & "导出文件:" & SaveFilename, "提示")
                Else
                    MessageBox.Show("导出失败,没有供应商被导出！", "提示")
                End If
            End If
            Return Out_Count
        Catch err As Exception
            MessageBox.Show("导出供应商信息有误！" & vbCrLf & err.Message, "提示")
            Return -1
        Finally
            If Not IsNothing(CncopyDB) Then CncopyDB.Close()
        End Try
    End Function

    ''' <summary>
    ''' The mdb reader fills Gysxx_From_In_Struct from a chosen mdb file and collects distinct
    ''' categories into GYSLB. It returns the row count, 0 when the table is empty, or -1 when
    ''' cancelled or on an error.
    ''' </summary>
    Private Function 导入mdb_读取供应商信息(ByRef GYSLB() As String) As Integer
        Dim FindMdbFilename As New FrmFrom_Select_file("")
        FindMdbFilename.Find_File_Type = "Mdb文件|*.mdb"
        FindMdbFilename.LBmain.Text = "选择要导入的Mdb文件"
        FindMdbFilename.Lbfiletype.Text = "MDB文件:"
        FindMdbFilename.Text = FindMdbFilename.LBmain.Text
        If FindMdbFilename.ShowDialog <> DialogResult.OK Then Return -1
        Dim MDB As String = FindMdbFilename.TxtPath_Filename.Text
        Dim N As Integer = -1
        Dim Dc As OleDbDataReader = Nothing
        Dim CNmdb As New MyDB
        Try
            CNmdb.OpenDb("access", MDB, "admin", Mdb_Pass, "")
            CNmdb.RunSql("select * from [供应商信息] order by [供应商编号]", Dc)
            While Dc.Read
                N += 1
                ReDim Preserve Gysxx_From_In_Struct(N)
                Gysxx_From_In_Struct(N) = Read_Row(Dc)
                ' The payable becomes the opening amount and the other amounts are cleared. For an
                ' exported file, 总金额 = 450 and others 0 give Zyif = 450, so Zje = 450 reaches
                ' Gys_Add as the opening balance.
                Gysxx_From_In_Struct(N).Zje = Gysxx_From_In_Struct(N).Zyif
                Gysxx_From_In_Struct(N).Zfk = 0 : Gysxx_From_In_Struct(N).Zyuf = 0 : Gysxx_From_In_Struct(N).Zql = 0
                ' The supplier serial restarts at 1 regardless of the value stored in the file.
                Gysxx_From_In_Struct(N).Lsh = 1
                Add_Lb(GYSLB, Gysxx_From_In_Struct(N).Lb)
            End While
            Return N + 1
        Catch err As Exception
            MsgBox("读取导入mdb文件的供应商信息出错！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
            Return -1
        Finally
            If Not IsNothing(Dc) Then Dc.Close()
            CNmdb.Close()
        End Try
    End Function

    ''' <summary>
    ''' Add_Lb appends a non-empty category to the ByRef array unless Check_arr_samp_strval reports
    ''' it is already present. It creates an empty array first when given Nothing.
    ''' </summary>
    Private Sub Add_Lb(ByRef GYSLB() As String, ByVal Lb As String)
        If ("" & Lb) = "" Then Exit Sub
        If IsNothing(GYSLB) Then GYSLB = New String() {}
        If Check_arr_samp_strval(GYSLB, Lb) Then Exit Sub
        ReDim Preserve GYSLB(GYSLB.GetUpperBound(0) + 1)
        GYSLB(GYSLB.GetUpperBound(0)) = Lb
    End Sub

    Private Function Dr_Str(ByVal dr As DataRow, ByVal Col As String) As String
        ' A missing column yields "" instead of throwing, so Excel files may contain any subset of
        ' the known columns.
        If dr.Table.Columns.Contains(Col) = False Then Return ""
        Return OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr(Col)))
    End Function

    ''' <summary>
    ''' The Excel reader fills Gysxx_From_In_Struct from a sheet that needs at least a 供应商编号 column.
    ''' Rows with an empty code are skipped. It returns the count, or -1 when cancelled, when no
    ''' rows or no code column exist, or on an error.
    ''' </summary>
    Private Function 导入excel_读取供应商信息(ByRef GYSLB() As String) As Integer
        Dim myform As New FrmFrom_Select_file("")
        myform.Find_File_Type = "Excel文件|*.xls;*.xlsx"
        myform.LBmain.Text = "选择要导入的Excel文件"
        myform.Lbfiletype.Text = "Excel文件:"
        myform.Text = myform.LBmain.Text
        ' The form points at the sample file, Con_供应商信息格式范例文件, so users can see the expected
        ' columns.
        myform.Look_Find_PathFilename = Con_供应商信息格式范例文件
        If myform.ShowDialog <> DialogResult.OK Then Return -1
        Dim datafile As String = myform.TxtPath_Filename.Text
        Dim N As Integer = -1
        Try
            Dim Excel_Dt As DataTable = ReadExcelToDatatable(datafile)
            If Excel_Dt Is Nothing Then Return -1
            If Excel_Dt.Rows.Count = 0 Then Return -1
            If Excel_Dt.Columns.Contains("供应商编号") = False Then
                MessageBox.Show("Excel文件中没有【供应商编号】列，请参照格式范例文件！", "提示")
                Return -1
            End If
            For Each dr As DataRow In Excel_Dt.Rows
                If Dr_Str(dr, "供应商编号") = "" Then Continue For
                N += 1
                ReDim Preserve Gysxx_From_In_Struct(N)
                Dim K As _Gysxx = Nothing
                GYS_Init(K)
                K.Gysbh = Dr_Str(dr, "供应商编号")
                K.Gysmc = Dr_Str(dr, "供应商")
                ' The name can come from either 供应商 or 供应商名称, and the first takes precedence.
                If K.Gysmc = "" Then K.Gysmc = Dr_Str(dr, "供应商名称")
                K.Lb = Dr_Str(dr, "类别")
                K.StoreName = Dr_Str(dr, "门店名称")
                If K.StoreName = "" Then K.StoreName = "所有门店"
                K.Dh = Dr_Str(dr, "电话")
                K.Sj = Dr_Str(dr, "手机")
                K.Cz = Dr_Str(dr, "传真")
                K.Email = Dr_Str(dr, "Email")
                K.Http = Dr_Str(dr, "http")
                K.qq = Dr_Str(dr, "qq")
                K.Yb = Dr_Str(dr, "邮编")
                K.Dz = Dr_Str(dr, "地址")
                K.Khh0 = Dr_Str(dr, "开户行1") : K.Zh0 = Dr_Str(dr, "帐号1")
                K.Khh1 = Dr_Str(dr, "开户行2") : K.Zh1 = Dr_Str(dr, "帐号2")
                K.Khh2 = Dr_Str(dr, "开户行3") : K.Zh2 = Dr_Str(dr, "帐号3")
                K.Khh3 = Dr_Str(dr, "开户行4") : K.Zh3 = Dr_Str(dr, "帐号4")
                K.Sh = Dr_Str(dr, "税号")
                K.Bz = Dr_Str(dr, "备注")
                K.Jsfs = Dr_Str(dr, "货款结算方式")
                K.Fhfs = Dr_Str(dr, "发货方式")
                K.Jyfw = Dr_Str(dr, "经营范围")
                K.Xydj = Dr_Str(dr, "信用等级")
                ' A non-numeric payment term leaves the default 0.
                If IsNumeric(Dr_Str(dr, "付款期限")) Then K.Fkqx = CInt(Dr_Str(dr, "付款期限"))
                '期初应付
                Dim Qc As String = Dr_Str(dr, "应付款")
                ' The opening payable can come from 应付款 or, when that is empty, from 期初应付款. A
                ' non-numeric value leaves Zje at 0, which produces no opening document.
                If Qc = "" Then Qc = Dr_Str(dr, "期初应付款")
                If IsNumeric(Qc) Then K.Zje = CDec(Qc)
                K.Zyif = K.Zje
                For i As Integer = 0 To 2
                    K.Lxr(i).Xm = Dr_Str(dr, "联系人" & (i + 1))
                    K.Lxr(i).Zw = Dr_Str(dr, "联系人职务" & (i + 1))
                    K.Lxr(i).Dh = Dr_Str(dr, "联系人电话" & (i + 1))
                    K.Lxr(i).Sj = Dr_Str(dr, "联系人手机" & (i + 1))
                    K.Lxr(i).Qq = Dr_Str(dr, "联系人qq" & (i + 1))
                    K.Lxr(i).Email = Dr_Str(dr, "联系人email" & (i + 1))
                Next
                Gysxx_From_In_Struct(N) = K
                Add_Lb(GYSLB, K.Lb)
            Next
            Return N + 1
        Catch err As Exception
            MsgBox("读取导入Excel文件的供应商信息出错！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Get_xls_col_boolean_Val matches 是, yes, true or 1 as True. Under Option Compare Text the
    ''' match ignores case, so YES and True also match; anything else is False.
    ''' </summary>
    Private Function Get_xls_col_boolean_Val(ByVal temp_str As String) As Boolean
        Select Case temp_str
            Case "是", "yes", "true", "1"
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' 从 Excel 或 mdb 文件导入供应商，已存在的编号不导入也不更新；返回导入的个数，放弃或失败返回 -1。
    ''' </summary>
    Public Function 从文件导入供应商(ByVal In_Type As String, Optional ByVal Prompt_Flag As Boolean = True) As Integer
        ' 从文件导入供应商 has two phases. It reads the whole file into Gysxx_From_In_Struct, then adds
        ' each record through Gys_Add("导入供应商"), skipping codes that already exist. It returns the
        ' number added, or -1 when reading fails, the user declines, or an error occurs.
        Dim GYSLB() As String = New String() {}
        Dim N As Integer = 0
        Dim Tss_Form As frmproc_in = Nothing
        ' The buffer is cleared so records from an earlier import cannot be added again.
        Gysxx_From_In_Struct = Nothing
        Try
            Dim Read_N As Integer
            If In_Type.ToUpper = "MDB" Then
                Read_N = 导入mdb_读取供应商信息(GYSLB)
            Else
                Read_N = 导入excel_读取供应商信息(GYSLB)
            End If
            ' A count of 0 or -1, or an empty buffer, means nothing usable was read.
            If Read_N <= 0 OrElse IsNothing(Gysxx_From_In_Struct) Then
                MessageBox.Show("没能读取到供应商，导入失败！", "提示")
                Return -1
            End If
            If Prompt_Flag Then
                If MessageBox.Show("共从导入文件中读取到:" & Read_N.ToString & " 个供应商资料，您确认要导入吗？" & vbCrLf & vbCrLf & "注:如果导入的供应商编号已存在将不会再导入也不会更新！", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then Return -1
            End If
            Tss_Form = New frmproc_in(1, Read_N)
            Tss_Form.Show()
            For count As Integer = 0 To Gysxx_From_In_Struct.GetUpperBound(0)
                ' The progress form lets the user stop; records after that point are not added.
                If Tss_Form.Get_End_Flag = True Then Exit For
                Tss_Form.Add_1()
                Application.DoEvents()
                Gysxx = Gysxx_From_In_Struct(count)
                ' Existing codes are skipped here, so they are neither updated nor counted and no
                ' failure prompt appears.
                If is_Exist_Gysbh(Gysxx.Gysbh) Then Continue For
                If Gys_Add("导入供应商") = False Then
                    If MessageBox.Show("供应商:" & Gysxx.Gysbh & " 导入失败，您要继续导入吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then Exit For
                Else
                    N += 1
                End If
            Next
            ' Categories are checked again after the loop; GYSLB starts empty, so this runs zero
            ' times when no record had a category.
            For i As Integer = 0 To GYSLB.GetUpperBound(0)
                Lb_Add_IfNot_Exist(GYSLB(i))
            Next
            SysVal_read("供应商")
            Sysrec_Add(Now, OC_Curr_Gh, "导入供应商:" & N.ToString & "个")
            If Prompt_Flag Then
                MessageBox.Show("导入操作完成，共读取到" & Read_N.ToString & " 个供应商，导入成功了 " & N.ToString & " 个供应商!", "提示")
            End If
            Return N
        Catch err As Exception
            MessageBox.Show("导入供应商信息有误！" & vbCrLf & err.Message, "提示")
            Return -1
        Finally
            If Not IsNothing(Tss_Form) Then Tss_Form.Dispose()
            ' Gysxx is reset on every exit path, so the last imported record does not remain as
            ' the working record.
            GYS_Init(Gysxx)
        End Try
    End Function
#End Region
End Class
