Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.ExcelProc
Imports WindowsApplication1.MyYgxx
''' <summary>
''' 客户信息：记录(Khxx)的读写、金额(应收)的增减、编号与流水号、导入导出。
''' 应收款 = 总金额 - 已收款 - 已预收 - 总去零
''' </summary>
Public Class Class_Kh
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '定义客户联系人
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Structure _Lxr
        ''' <summary>
        ''' Each contact maps to one numbered column group of [客户信息]: entry i is read from and
        ''' written to 联系人(i+1), 联系人职务(i+1) and the matching 电话, 手机, qq and email columns, so index
        ''' 0 uses the columns ending in 1.
        ''' </summary>
        Dim Xm As String
        Dim Zw As String
        Dim Dh As String
        Dim Sj As String
        Dim Qq As String
        Dim Email As String
    End Structure
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '定义客户信息
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Structure _Khxx
        ''' <summary>
        ''' Each field pairs with one column of [客户信息] through Read_Row and Field_Values_Sql; the
        ''' bank fields Khh0..Khh3 and Zh0..Zh3 go to 开户行1..4 and 帐号1..4, one higher than their
        ''' suffix.
        ''' </summary>
        Dim Khbh As String
        Dim Khmc As String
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
        Dim Qkqx As Integer   '欠款期限(天)
        Dim Qksx As Decimal   '欠款上限
        Dim Dj_Val_type As String '单价取值
        Dim Dj_Val_Yxjy As String '优先使用记忆的单价:是/否
        Dim Zje As Decimal    '总金额
        Dim Zsk As Decimal    '已收款
        Dim ZyUs As Decimal   '已预收
        Dim Zql As Decimal    '总去零
        ''' <summary>
        ''' Not stored in a column of its own: Read_Row and Get_kh_Je derive it from the four
        ''' amounts, e.g. Zje 1000, Zsk 300, ZyUs 100, Zql 5 gives 595. Field_Values_Sql never
        ''' writes it. The two import readers set Zje from it or it from Zje.
        ''' </summary>
        Dim Zyis As Decimal   '应收款
        ''' <summary>
        ''' Written only when a customer is inserted, and a value below 1 is stored as 1. Updates
        ''' through KH_Chg leave the stored 客户流水号 unchanged. SetAndRet_New_KhLsh is what advances
        ''' it.
        ''' </summary>
        Dim Lsh As Integer    '客户流水号(下一个要用的)
        Dim Stop_Flag As Boolean
        ''' <summary>
        ''' KH_Init sizes this to three entries, and Check_info pads it back to three before saving,
        ''' because Field_Values_Sql indexes entries 0 to 2 without a bounds check.
        ''' </summary>
        Dim Lxr() As _Lxr
    End Structure
    ''' <summary>
    ''' Shared working record. KH_Read fills it. KH_Add and KH_Chg save whatever it holds. The
    ''' export loop and the import loop overwrite it once per customer, so after those calls it no
    ''' longer holds what the caller put in it.
    ''' </summary>
    Public Khxx As _Khxx
    ''' <summary>
    ''' Staging array for imports. 从文件导入客户 sets it to Nothing, then one of the two reader functions
    ''' grows it one element at a time with ReDim Preserve. It stays Nothing if the file yields no
    ''' customer rows.
    ''' </summary>
    Public Khxx_From_In_Struct() As _Khxx

    ''' <summary>
    ''' Scratch text shared by the query methods. Each method rebuilds it completely before running
    ''' it, so no value carries over between calls.
    ''' </summary>
    Private SqlStr As String = ""

    ''' <summary>
    ''' Concatenating with "" turns Nothing into an empty string before the replace. Each single
    ''' quote is doubled, e.g. a'b becomes a''b, so the value stays inside one quoted SQL literal.
    ''' </summary>
    Private Function Sql_Text(ByVal Val As Object) As String
        Return ("" & Val).Replace("'", "''")
    End Function

    Public Sub New()
        ' A new instance starts with an empty record whose Khbh is "", the same state that KH_Read
        ' leaves when no customer is found.
        KH_Init(Khxx)
    End Sub

    ''' <summary>
    ''' Sets every field to its default. The store is the current store, the price source is 批发价,
    ''' and remembered prices are on ("是"). The flow number starts at 1 and there are three blank
    ''' contacts. Read_Row and the Excel reader start from this, so any column they do not fill
    ''' keeps these values.
    ''' </summary>
    Public Sub KH_Init(ByRef Kh As _Khxx)
        Kh.Khbh = ""
        Kh.Khmc = ""
        Kh.Lb = ""
        Kh.StoreName = OC_Curr_StoreName
        Kh.Dh = ""
        Kh.Sj = ""
        Kh.Cz = ""
        Kh.Email = ""
        Kh.Http = ""
        Kh.qq = ""
        Kh.Yb = ""
        Kh.Dz = ""
        Kh.Khh0 = "" : Kh.Khh1 = "" : Kh.Khh2 = "" : Kh.Khh3 = ""
        Kh.Zh0 = "" : Kh.Zh1 = "" : Kh.Zh2 = "" : Kh.Zh3 = ""
        Kh.Sh = ""
        Kh.Bz = ""
        Kh.Jsfs = ""
        Kh.Fhfs = ""
        Kh.Jyfw = ""
        Kh.Xydj = ""
        Kh.Qkqx = 0
        Kh.Qksx = 0
        Kh.Dj_Val_type = "批发价"
        Kh.Dj_Val_Yxjy = "是"
        Kh.Zje = 0
        Kh.Zsk = 0
        Kh.ZyUs = 0
        Kh.Zql = 0
        Kh.Zyis = 0
        Kh.Lsh = 1
        Kh.Stop_Flag = False
        ' ReDim with upper bound 2 gives indices 0, 1 and 2, which is three contacts. Every
        ' contact loop in this class runs over exactly that range.
        ReDim Kh.Lxr(2)
        For i As Integer = 0 To 2
            Kh.Lxr(i).Xm = "" : Kh.Lxr(i).Zw = "" : Kh.Lxr(i).Dh = ""
            Kh.Lxr(i).Sj = "" : Kh.Lxr(i).Qq = "" : Kh.Lxr(i).Email = ""
        Next
    End Sub

#Region "读取"
    ''' <summary>读取客户到 Khxx；找不到时 Khxx 为空记录(Khbh="")。Khbh 为空时按 Khmc 查找。</summary>
    Public Function KH_Read(ByVal Khbh As String, ByVal Khmc As String) As Boolean
        Dim dc As OleDbDataReader = Nothing
        ' The reset happens before the argument check. A call with both keys empty, or with a key
        ' that matches nothing, therefore still clears the previous customer out of Khxx.
        KH_Init(Khxx)
        If Khbh = "" And Khmc = "" Then Return False
        Try
            ' A non-empty Khbh takes precedence, and Khmc is then ignored entirely. The name is
            ' used only when the code is empty.
            If Khbh <> "" Then
                SqlStr = "select * from [客户信息] where [客户编号]='" & Sql_Text(Khbh) & "'"
            Else
                SqlStr = "select * from [客户信息] where [客户]='" & Sql_Text(Khmc) & "'"
            End If
            CNmain.RunSql(SqlStr, dc)
            ' Only the first row returned is used. If two customers share a name, a lookup by name
            ' picks whichever row the database returns first, because the query has no ordering.
            If dc.HasRows = False Then Return False
            dc.Read()
            Khxx = Read_Row(dc)
            Return True
        Catch err As Exception
            MsgBox("读取客户信息出错！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
            ' Khxx is cleared again on error, so a failed read leaves the same empty record (Khbh
            ' "") as a customer that was not found.
            KH_Init(Khxx)
            Return False
        Finally
            ' The Finally block closes the reader on every exit, including the early Return
            ' statements inside the Try block.
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function

    ''' <summary>
    ''' Takes Object rather than a typed reader, so the same column mapping serves both the main
    ''' database in KH_Read and the import file in 导入mdb_读取客户信息. It starts from KH_Init, so the
    ''' three contact slots exist before the loop below fills them.
    ''' </summary>
    Private Function Read_Row(ByVal dc As Object) As _Khxx
        Dim K As _Khxx = Nothing
        KH_Init(K)
        K.Khbh = OC_DbFiledVal_Ret_StrVal(dc("客户编号"))
        K.Khmc = OC_DbFiledVal_Ret_StrVal(dc("客户"))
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
        K.Qkqx = OC_DbFiledVal_Ret_IntegetVal(dc("欠款期限"))
        K.Qksx = OC_DbFiledVal_Ret_DecimalVal(dc("欠款上限"))
        K.Dj_Val_type = OC_DbFiledVal_Ret_StrVal(dc("单价取值"))
        ' Normalises the flag: only a stored "是" stays "是", and anything else, including an empty
        ' or null column, becomes "否".
        K.Dj_Val_Yxjy = IIf(OC_DbFiledVal_Ret_StrVal(dc("优先使用记忆的单价")) = "是", "是", "否")
        K.Zje = OC_DbFiledVal_Ret_DecimalVal(dc("总金额"))
        K.Zsk = OC_DbFiledVal_Ret_DecimalVal(dc("已收款"))
        K.ZyUs = OC_DbFiledVal_Ret_DecimalVal(dc("已预收"))
        K.Zql = OC_DbFiledVal_Ret_DecimalVal(dc("总去零"))
        K.Zyis = K.Zje - K.Zsk - K.ZyUs - K.Zql
        K.Lsh = OC_DbFiledVal_Ret_IntegetVal(dc("客户流水号"))
        K.Stop_Flag = OC_DbFiledVal_Ret_BooleanVal(dc("停用"))
        ' The loop reads contacts 1 to 3 into slots 0 to 2, matching the three slots created by
        ' KH_Init.
        For i As Integer = 0 To 2
            K.Lxr(i).Xm = OC_DbFiledVal_Ret_StrVal(dc("联系人" & (i + 1)))
            K.Lxr(i).Zw = OC_DbFiledVal_Ret_StrVal(dc("联系人职务" & (i + 1)))
            K.Lxr(i).Dh = OC_DbFiledVal_Ret_StrVal(dc("联系人电话" & (i + 1)))
            K.Lxr(i).Sj = OC_DbFiledVal_Ret_StrVal(dc("联系人手机" & (i + 1)))
            K.Lxr(i).Qq = OC_DbFiledVal_Ret_StrVal(dc("联系人qq" & (i + 1)))
            K.Lxr(i).Email = OC_DbFiledVal_Ret_StrVal(dc("联系人email" & (i + 1)))
        Next
        Return K
    End Function

    ''' <summary>读取客户的某个字段(以文本返回)。Khbh 为空时按 Khmc 查找；找不到返回 ""。</summary>
    Public Function KH_Read_Val(ByVal Khbh As String, ByVal Khmc As String, ByVal Field_Name As String) As String
        Dim dc As OleDbDataReader = Nothing
        ' Prefixing "" turns Nothing into an empty string, so the emptiness tests also accept
        ' Nothing arguments.
        If ("" & Khbh) = "" And ("" & Khmc) = "" Then Return ""
        Try
            If ("" & Khbh) <> "" Then
                ' Field_Name is placed inside brackets as a column name, so callers must pass an
                ' exact column of [客户信息], e.g. 客户编号 or 欠款期限.
                SqlStr = "select [" & Field_Name & "] from [客户信息] where [客户编号]='" & Sql_Text(Khbh) & "'"
            Else
                SqlStr = "select [" & Field_Name & "] from [客户信息] where [客户]='" & Sql_Text(Khmc) & "'"
            End If
            CNmain.RunSql(SqlStr, dc)
            If dc.HasRows = False Then Return ""
            dc.Read()
            ' Only one column is selected, so index 0 is that column, whatever its name.
            Return OC_DbFiledVal_Ret_StrVal(dc(0))
        Catch err As Exception
            MsgBox("读取客户信息出错！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
            ' An error returns "", the same result as a missing customer, so callers cannot tell
            ' the two cases apart.
            Return ""
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function

    ''' <summary>客户的欠款期限(天)，单据的收款期限=日期+此天数。</summary>
    Public Function Kh_Read_Fkqx(ByVal Khbh As String) As Integer
        ' Looks the customer up by code only. A stored "30" gives 30. An empty, null or
        ' non-numeric value, or a customer that is not found, gives 0.
        Dim v As String = KH_Read_Val(Khbh, "", "欠款期限")
        If IsNumeric(v) Then Return CInt(v)
        Return 0
    End Function

    ''' <summary>按客户名称取编号，找不到返回 ""。</summary>
    Public Function Get_kh_BH(ByVal Khmc As String) As String
        ' An empty name returns early, so KH_Read_Val is never called with both keys empty from
        ' here.
        If ("" & Khmc) = "" Then Return ""
        Return KH_Read_Val("", Khmc, "客户编号")
    End Function

    ''' <summary>客户已停用时返回 True。</summary>
    Public Function Check_Stop_Khbh_FLag(ByVal Khbh As String) As Boolean
        ' An empty code, a customer that is not found and a failed query all return False, so each
        ' of those cases is treated as not stopped.
        If ("" & Khbh) = "" Then Return False
        Dim dc As OleDbDataReader = Nothing
        Try
            CNmain.RunSql("select [停用] from [客户信息] where [客户编号]='" & Sql_Text(Khbh) & "'", dc)
            If dc.HasRows = False Then Return False
            dc.Read()
            Return OC_DbFiledVal_Ret_BooleanVal(dc("停用"))
        Catch err As Exception
            MsgBox("检查客户是否停用出错！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns False both when the code is absent and when the query fails. Callers such as KH_Add
    ''' and the loop in Get_KH_New_khbh therefore treat a failed check as "code is free".
    ''' </summary>
    Public Function is_Exist_Khbh(ByVal Khbh As String) As Boolean
        Dim dc As OleDbDataReader = Nothing
        Try
            CNmain.RunSql("select [客户编号] from [客户信息] where [客户编号]='" & Sql_Text(Khbh) & "'", dc)
            Return dc.HasRows
        Catch err As Exception
            MsgBox("检测客户编号是否存在:操作失败！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function

    ''' <summary>
    ''' Except_Khbh removes the customer being edited from the search, so KH_Chg does not count its
    ''' own row as a duplicate name. Only Nothing skips the exclusion; an empty string still adds
    ''' the condition &lt;&gt;''.
    ''' </summary>
    Public Function is_Exist_Khmc(ByVal Khmc As String, Optional ByVal Except_Khbh As String = Nothing) As Boolean
        Dim dc As OleDbDataReader = Nothing
        If ("" & Khmc) = "" Then Return False
        Try
            SqlStr = "select [客户编号] from [客户信息] where [客户]='" & Sql_Text(Khmc) & "'"
            If Except_Khbh IsNot Nothing Then SqlStr &= " and [客户编号]<>'" & Sql_Text(Except_Khbh) & "'"
            CNmain.RunSql(SqlStr, dc)
            Return dc.HasRows
        Catch err As Exception
            MsgBox("检测客户名称是否存在:操作失败！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function
#End Region

#Region "金额"
    ''' <summary>
    ''' 取客户金额：总金额、已收款、已预收、总去零，以及应收款(=总金额-已收款-已预收-总去零)。
    ''' 客户不存在时全为0。
    ''' </summary>
    Public Sub Get_kh_Je(ByVal Khbh As String, ByRef Zje As Decimal, ByRef Ysk As Decimal, ByRef Yus As Decimal, ByRef Zql As Decimal, ByRef Yszk As Decimal)
        Dim dc As OleDbDataReader = Nothing
        ' All five outputs are zeroed before any check, so an empty code, a missing row or a
        ' failed query all leave zeros.
        Zje = 0 : Ysk = 0 : Yus = 0 : Zql = 0 : Yszk = 0
        If ("" & Khbh) = "" Then Exit Sub
        Try
            CNmain.RunSql("select [总金额],[已收款],[已预收],[总去零] from [客户信息] where [客户编号]='" & Sql_Text(Khbh) & "'", dc)
            If dc.HasRows = False Then Exit Sub
            dc.Read()
            Zje = OC_DbFiledVal_Ret_DecimalVal(dc("总金额"))
            Ysk = OC_DbFiledVal_Ret_DecimalVal(dc("已收款"))
            Yus = OC_DbFiledVal_Ret_DecimalVal(dc("已预收"))
            Zql = OC_DbFiledVal_Ret_DecimalVal(dc("总去零"))
            ' Same derivation as Read_Row, e.g. 总金额 500, 已收款 200, 已预收 0, 总去零 0 gives 应收款 300.
            Yszk = Zje - Ysk - Yus - Zql
        Catch err As Exception
            MsgBox("读取客户金额出错！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Sub

    ''' <summary>
    ''' 客户金额增减(都是增量)：总金额、已收款、已预收、总去零。
    ''' 由业务单据在其事务内调用，失败返回 False 由调用者回滚。
    ''' </summary>
    Public Function Kh_Je_Chg(ByVal Khbh As String, ByVal Zje As Decimal, ByVal Ysk As Decimal, ByVal Yus As Decimal, ByVal Zql As Decimal) As Boolean
        ' This method opens no transaction of its own. It runs on the caller's connection state,
        ' so a caller that wants the change undone on later failure must have started a
        ' transaction.
        Try
            If ("" & Khbh) = "" Then
                MsgBox("客户编号为空，不能更新客户的金额！", MsgBoxStyle.Critical)
                Return False
            End If
            ' Each amount is added in parentheses so negative deltas reverse earlier ones, e.g.
            ' Zje 200 and Ysk 50 raise 总金额 by 200 and 已收款 by 50, so 应收款 rises by 150. Passing Zje
            ' -200 appears in the text as +(-200). The method itself checks no affected-row count.
            SqlStr = "update [客户信息] set [总金额]=[总金额]+(" & Zje & "),[已收款]=[已收款]+(" & Ysk & ")" &
                     ",[已预收]=[已预收]+(" & Yus & "),[总去零]=[总去零]+(" & Zql & ")" &
                     " where [客户编号]='" & Sql_Text(Khbh) & "'"
            CNmain.RunSql(SqlStr)
            Return True
        Catch err As Exception
            MsgBox("更新客户金额出错！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 上期欠款：客户当前应收款减去本单(若已保存)带来的应收，返回“欠款:xx元”。
    ''' </summary>
    Public Function Get_Sqqk(ByVal Khbh As String, ByVal Djbh As String) As String
        ' An empty code returns an empty string rather than a zero balance.
        If ("" & Khbh) = "" Then Return ""
        Dim Zje, Ysk, Yus, Zql, Yszk As Decimal
        Get_kh_Je(Khbh, Zje, Ysk, Yus, Zql, Yszk)
        Dim dc As OleDbDataReader = Nothing
        Try
            If ("" & Djbh) <> "" Then
                ' The current order is subtracted only if it has already been saved, belongs to
                ' this customer, and has 作废 equal to YwDj_Zt.YXDJ. E.g. balance 800 with this
                ' order's 应收款 300 gives "欠款:500元". An unsaved order leaves the full 800.
                CNmain.RunSql("select [应收款] from [批发总表] where [单据编号]='" & Sql_Text(Djbh) & "' and [客户编号]='" & Sql_Text(Khbh) & "' and [作废]='" & Sql_Text(YwDj_Zt.YXDJ) & "'", dc)
                If dc.HasRows Then
                    dc.Read()
                    Yszk -= OC_DbFiledVal_Ret_DecimalVal(dc("应收款"))
                End If
            End If
        Catch err As Exception
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
        ' If the order lookup throws, the empty Catch ignores it and the unadjusted balance is
        ' returned.
        Return "欠款:" & Yszk.ToString(LOA_Str_dj_xsd) & "元"
    End Function
#End Region

#Region "编号与流水号"
    ''' <summary>新客户编号：取(该类别的)最大编号加1，跳过已存在的编号；不能生成时返回 ""。</summary>
    Public Function Get_KH_New_khbh(ByVal Khlb As String) As String
        ' Finds the highest code by descending text order, within the category when one is given.
        ' The comparison is text, so codes of different widths sort by characters, e.g. K9 sorts
        ' above K10.
        Dim dc As OleDbDataReader = Nothing
        Dim Old_bh As String = ""
        Dim New_bh As String = ""
        Try
            SqlStr = "select top 1 [客户编号] from [客户信息] "
            If Khlb <> "" Then SqlStr &= " where [类别]='" & Sql_Text(Khlb) & "'"
            SqlStr &= " order by [客户编号] desc"
            CNmain.RunSql(SqlStr, dc)
            If Not dc.HasRows Then
                dc.Close() : dc = Nothing
                ' A category with no customers falls back to the highest code across all
                ' categories. Only a completely empty table yields K0001.
                If Khlb <> "" Then Return Get_KH_New_khbh("")
                Return "K0001"
            End If
            dc.Read()
            Old_bh = OC_DbFiledVal_Ret_StrVal(dc("客户编号")).Trim
            dc.Close() : dc = Nothing
            Do
                ' OC_Bh_Add_1 builds the next candidate. An empty result, or a result equal to its
                ' input, is treated as "cannot increment" and ends with "".
                New_bh = OC_Bh_Add_1(Old_bh)
                If New_bh = "" Or New_bh = Old_bh Then
                    MessageBox.Show("最大的客户编号 " & Old_bh & " 的后面不是数字，不能生成新编号！", "提示")
                    Return ""
                End If
                ' Candidates are tried until one is unused. E.g. category maximum K0010, with
                ' K0011 already held by a customer of another category, gives K0012.
                If Not is_Exist_Khbh(New_bh) Then Exit Do
                Old_bh = New_bh
            Loop
            Return New_bh
        Catch err As Exception
            MsgBox("获取新客户编号出错！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
            Return ""
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function

    ''' <summary>客户流水号：该客户的下一张批发单的流水号(不占用)。</summary>
    Public Function Get_New_KhLsh(ByVal Khbh As String) As String
        If ("" & Khbh) = "" Then Return ""
        ' Reads the stored next number without changing it. A missing customer, an empty value or
        ' a non-numeric value gives 1, and values below 1 are raised to 1 before formatting.
        Dim v As String = KH_Read_Val(Khbh, "", "客户流水号")
        Dim n As Integer = 1
        If IsNumeric(v) Then n = CInt(v)
        If n < 1 Then n = 1
        Return n.ToString(OC_format_Lsh)
    End Function

    ''' <summary>占用并返回客户流水号(客户流水号加1)。</summary>
    Public Function SetAndRet_New_KhLsh(ByVal Khbh As String) As String
        ' An empty code returns zero formatted, and nothing is reserved.
        If ("" & Khbh) = "" Then Return 0.ToString(OC_format_Lsh)
        Dim Ret As String = Get_New_KhLsh(Khbh)
        Try
            ' Stores the returned number plus one, so the next call gets the following number,
            ' e.g. stored 5 returns 5 formatted and leaves 6. On an update error the message is
            ' shown and the number is still returned.
            CNmain.RunSql("update [客户信息] set [客户流水号]=" & (CInt(Ret) + 1) & " where [客户编号]='" & Sql_Text(Khbh) & "'")
        Catch err As Exception
            MsgBox("更新客户流水号出错！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
        End Try
        Return Ret
    End Function

    ''' <summary>批发当日流水号：该日已保存批发单的最大当日流水号加1(不占用)。</summary>
    Public Function Get_New_pfdrLsh(ByVal Rq As Date) As String
        ' Computes the number from saved orders only, so repeated calls give the same result until
        ' an order with that number is saved.
        Return Get_Drlsh("批发总表", Rq).ToString(OC_format_Lsh)
    End Function

    ''' <summary>占用并返回批发当日流水号，同时记入[当日流水号]表。</summary>
    Public Function SetAndRet_New_pfdrLsh(ByVal Rq As Date) As String
        ' Writes the computed number into the single-purpose [当日流水号] table without a condition.
        ' Errors from that update are ignored, and the number is returned anyway.
        Dim n As Integer = Get_Drlsh("批发总表", Rq)
        Try
            CNmain.RunSql("update [当日流水号] set [批发当日流水号]=" & n)
        Catch err As Exception
        End Try
        Return n.ToString(OC_format_Lsh)
    End Function

    ''' <summary>
    ''' Scans the given table for the largest 当日流水号 dated on Rq's day and adds one, e.g. maximum 7
    ''' gives 8. An empty result or any error gives 1. It is Shared, so it needs no instance state.
    ''' </summary>
    Friend Shared Function Get_Drlsh(ByVal Table As String, ByVal Rq As Date) As Integer
        Dim dc As OleDbDataReader = Nothing
        Try
            Dim d1 As Date = Rq.Date
            ' The range runs from midnight to 23:59:59 of the same day, so the time part of Rq
            ' does not affect which orders count.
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
    ''' Validates Khxx in place before saving. It trims the code and name, rejects empty ones with a
    ''' message, clamps negative limits to 0, and fills defaults for the price source,
    ''' remembered-price flag and store. KH_Add and KH_Chg both call it first, so the saved values
    ''' are the corrected ones.
    ''' </summary>
    Private Function Check_info() As Boolean
        Khxx.Khbh = ("" & Khxx.Khbh).Trim
        Khxx.Khmc = ("" & Khxx.Khmc).Trim
        If Khxx.Khbh = "" Then
            MsgBox("客户编号不能为空，操作失败！", MsgBoxStyle.Information)
            Return False
        End If
        If Khxx.Khmc = "" Then
            MsgBox("客户名称不能为空，操作失败！", MsgBoxStyle.Information)
            Return False
        End If
        If Khxx.Qkqx < 0 Then Khxx.Qkqx = 0
        If Khxx.Qksx < 0 Then Khxx.Qksx = 0
        If ("" & Khxx.Dj_Val_type) = "" Then Khxx.Dj_Val_type = "批发价"
        If Khxx.Dj_Val_Yxjy <> "是" Then Khxx.Dj_Val_Yxjy = "否"
        If ("" & Khxx.StoreName) = "" Then Khxx.StoreName = "所有门店"
        ' ReDim Preserve keeps existing contacts while extending to three, so Field_Values_Sql can
        ' index slots 0 to 2 even if a caller replaced Lxr with a shorter array.
        If IsNothing(Khxx.Lxr) OrElse Khxx.Lxr.GetUpperBound(0) < 2 Then ReDim Preserve Khxx.Lxr(2)
        Return True
    End Function

    ''' <summary>
    ''' Builds parallel lists of column names and SQL literals. It then joins them either as an
    ''' insert column/value list or as an update SET list, depending on Insert_Flag. Text goes
    ''' through Sql_Text inside quotes, while numbers and the boolean are unquoted.
    ''' </summary>
    Private Function Field_Values_Sql(ByVal Insert_Flag As Boolean) As String
        Dim Names As New List(Of String)
        Dim Vals As New List(Of String)
        Names.Add("客户编号") : Vals.Add("'" & Sql_Text(Khxx.Khbh) & "'")
        Names.Add("客户") : Vals.Add("'" & Sql_Text(Khxx.Khmc) & "'")
        Names.Add("类别") : Vals.Add("'" & Sql_Text(Khxx.Lb) & "'")
        Names.Add("门店名称") : Vals.Add("'" & Sql_Text(Khxx.StoreName) & "'")
        Names.Add("电话") : Vals.Add("'" & Sql_Text(Khxx.Dh) & "'")
        Names.Add("手机") : Vals.Add("'" & Sql_Text(Khxx.Sj) & "'")
        Names.Add("传真") : Vals.Add("'" & Sql_Text(Khxx.Cz) & "'")
        Names.Add("Email") : Vals.Add("'" & Sql_Text(Khxx.Email) & "'")
        Names.Add("http") : Vals.Add("'" & Sql_Text(Khxx.Http) & "'")
        Names.Add("qq") : Vals.Add("'" & Sql_Text(Khxx.qq) & "'")
        Names.Add("邮编") : Vals.Add("'" & Sql_Text(Khxx.Yb) & "'")
        Names.Add("地址") : Vals.Add("'" & Sql_Text(Khxx.Dz) & "'")
        Names.Add("开户行1") : Vals.Add("'" & Sql_Text(Khxx.Khh0) & "'")
        Names.Add("开户行2") : Vals.Add("'" & Sql_Text(Khxx.Khh1) & "'")
        Names.Add("开户行3") : Vals.Add("'" & Sql_Text(Khxx.Khh2) & "'")
        Names.Add("开户行4") : Vals.Add("'" & Sql_Text(Khxx.Khh3) & "'")
        Names.Add("帐号1") : Vals.Add("'" & Sql_Text(Khxx.Zh0) & "'")
        Names.Add("帐号2") : Vals.Add("'" & Sql_Text(Khxx.Zh1) & "'")
        Names.Add("帐号3") : Vals.Add("'" & Sql_Text(Khxx.Zh2) & "'")
        Names.Add("帐号4") : Vals.Add("'" & Sql_Text(Khxx.Zh3) & "'")
        Names.Add("税号") : Vals.Add("'" & Sql_Text(Khxx.Sh) & "'")
        Names.Add("备注") : Vals.Add("'" & Sql_Text(Khxx.Bz) & "'")
        Names.Add("货款结算方式") : Vals.Add("'" & Sql_Text(Khxx.Jsfs) & "'")
        Names.Add("发货方式") : Vals.Add("'" & Sql_Text(Khxx.Fhfs) & "'")
        Names.Add("经营范围") : Vals.Add("'" & Sql_Text(Khxx.Jyfw) & "'")
        Names.Add("信用等级") : Vals.Add("'" & Sql_Text(Khxx.Xydj) & "'")
        Names.Add("欠款期限") : Vals.Add(CInt(Khxx.Qkqx).ToString)
        Names.Add("欠款上限") : Vals.Add(CDec(Khxx.Qksx).ToString)
        Names.Add("单价取值") : Vals.Add("'" & Sql_Text(Khxx.Dj_Val_type) & "'")
        Names.Add("优先使用记忆的单价") : Vals.Add("'" & Sql_Text(Khxx.Dj_Val_Yxjy) & "'")
        ' 停用 is written as the literal true or false rather than a quoted string.
        Names.Add("停用") : Vals.Add(IIf(Khxx.Stop_Flag, "true", "false"))
        For i As Integer = 0 To 2
            Names.Add("联系人" & (i + 1)) : Vals.Add("'" & Sql_Text(Khxx.Lxr(i).Xm) & "'")
            Names.Add("联系人职务" & (i + 1)) : Vals.Add("'" & Sql_Text(Khxx.Lxr(i).Zw) & "'")
            Names.Add("联系人电话" & (i + 1)) : Vals.Add("'" & Sql_Text(Khxx.Lxr(i).Dh) & "'")
            Names.Add("联系人手机" & (i + 1)) : Vals.Add("'" & Sql_Text(Khxx.Lxr(i).Sj) & "'")
            Names.Add("联系人qq" & (i + 1)) : Vals.Add("'" & Sql_Text(Khxx.Lxr(i).Qq) & "'")
            Names.Add("联系人email" & (i + 1)) : Vals.Add("'" & Sql_Text(Khxx.Lxr(i).Email) & "'")
        Next
        ' Only inserts write the flow number and the four amounts, so the update form never
        ' touches 总金额, 已收款, 已预收, 总去零 or 客户流水号.
        If Insert_Flag Then
            Names.Add("客户流水号") : Vals.Add(IIf(Khxx.Lsh < 1, 1, Khxx.Lsh).ToString)
            ' A new row always starts with zero amounts. KH_Add passes any opening receivable held
            ' in Khxx.Zje to KH_Save_qc_dj instead, and the export path overwrites 总金额 after
            ' inserting.
            Names.Add("总金额") : Vals.Add("0")
            Names.Add("已收款") : Vals.Add("0")
            Names.Add("已预收") : Vals.Add("0")
            Names.Add("总去零") : Vals.Add("0")
            ' Insert form, e.g. (客户编号,客户,...) values ('K0001','name',...); the column names are
            ' unbracketed here.
            Return "(" & String.Join(",", Names.ToArray) & ") values (" & String.Join(",", Vals.ToArray) & ")"
        End If
        Dim Sets As New List(Of String)
        For i As Integer = 0 To Names.Count - 1
            ' Update form, e.g. [客户编号]='K0001',[客户]='name',...; KH_Chg appends the where clause on
            ' the original code.
            Sets.Add("[" & Names(i) & "]=" & Vals(i))
        Next
        Return String.Join(",", Sets.ToArray)
    End Function

    ''' <summary>
    ''' 增加客户(数据在 Khxx)。手工增加时检查编号、名称；期初建帐状态或旧版导入时，
    ''' Khxx.Zje 作为期初应收，生成期初单(KH_Save_qc_dj)。
    ''' </summary>
    Public Function KH_Add(ByVal Add_Type As String) As Boolean
        ' Add_Type selects behaviour: "导入客户" is silent about duplicate codes, "旧版导入" and "导入客户"
        ' skip the name check and the log, and any other value is a manual add.
        If Check_info() = False Then Return False
        If is_Exist_Khbh(Khxx.Khbh) = True Then
            If Add_Type <> "导入客户" Then MsgBox("客户编号:" & Khxx.Khbh & " 已存在，增加失败！", MsgBoxStyle.Information)
            Return False
        End If
        ' Name duplicates are only asked about in manual mode; the user can still choose to add a
        ' second customer with the same name.
        If Add_Type <> "导入客户" And Add_Type <> "旧版导入" Then
            If is_Exist_Khmc(Khxx.Khmc) = True Then
                If MsgBox("客户名称:" & Khxx.Khmc & " 已存在，您确认要增加这个客户吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return False
            End If
        End If
        ' An opening-balance document is made when in opening setup (LOA_Int_qcjz_flag = 1) or
        ' importing, and only for a non-zero amount. E.g. an import with 应收款 500 gives
        ' KH_Save_qc_dj(code, code, 500); an amount of 0 skips it.
        Dim Qc_Flag As Boolean = (LOA_Int_qcjz_flag = 1 Or Add_Type = "旧版导入" Or Add_Type = "导入客户") And Khxx.Zje <> 0
        ' The insert, the opening document and the category insert share one transaction, so a
        ' failure in any of them removes the new customer row.
        CNmain.BeginTransaction()
        Try
            CNmain.RunSql("insert into [客户信息] " & Field_Values_Sql(True))
            If Qc_Flag Then
                If KH_Save_qc_dj(Khxx.Khbh, Khxx.Khbh, Khxx.Zje) = False Then
                    CNmain.Rollback()
                    Return False
                End If
            End If
            ' Lb_Add_IfNot_Exist has no Catch block of its own. Its errors reach the Catch below
            ' and roll back the whole add.
            If Khxx.Lb <> "" Then Lb_Add_IfNot_Exist(Khxx.Lb)
            CNmain.Commit()
            ' The log entry is written after Commit and only for manual adds; imports write one
            ' summary entry in 从文件导入客户.
            If Add_Type <> "导入客户" And Add_Type <> "旧版导入" Then Sysrec_Add(Now, OC_Curr_Gh, "增加客户:" & Khxx.Khbh)
            Return True
        Catch err As Exception
            CNmain.Rollback()
            MsgBox("客户增加失败！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Registers a customer category in [类别] under 项目 '客户' if it is missing, with 顺序 set to the
    ''' current maximum plus one, e.g. maximum 4 gives 5. Errors propagate to the caller, and in
    ''' KH_Add and KH_Chg this happens inside their transactions.
    ''' </summary>
    Private Sub Lb_Add_IfNot_Exist(ByVal Lb As String)
        Dim dc As OleDbDataReader = Nothing
        Try
            CNmain.RunSql("select [类别] from [类别] where [项目]='客户' and [类别]='" & Sql_Text(Lb) & "'", dc)
            Dim Has As Boolean = dc.HasRows
            dc.Close() : dc = Nothing
            If Not Has Then
                Dim n As Integer = 1
                CNmain.RunSql("select max([顺序]) as px from [类别] where [项目]='客户'", dc)
                ' The max query returns one aggregate row, so Read normally succeeds; the new
                ' order number comes from OC_DbFiledVal_Ret_IntegetVal of that value plus one.
                If dc.Read() Then n = OC_DbFiledVal_Ret_IntegetVal(dc("px")) + 1
                dc.Close() : dc = Nothing
                CNmain.RunSql("insert into [类别] (顺序,类别,类别层次,项目) values (" & n & ",'" & Sql_Text(Lb) & "',1,'客户')")
            End If
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Sub

    ''' <summary>
    ''' 更改客户(新数据在 Khxx)，Sou_Khbh 为原编号。编号改变时同时更新各业务单据中的客户编号。
    ''' </summary>
    Public Function KH_Chg(ByVal Sou_Khbh As String, ByVal Sou_Khmc As String) As Boolean
        ' Sou_Khbh identifies the row to update, and Khxx holds the new values. An empty original
        ' code fails without a message.
        If ("" & Sou_Khbh) = "" Then Return False
        If Check_info() = False Then Return False
        ' A case-insensitive comparison, so changing only the letter case of the code skips the
        ' existence check, which would otherwise find the customer's own row.
        If Sou_Khbh.ToUpper <> Khxx.Khbh.ToUpper Then
            If is_Exist_Khbh(Khxx.Khbh) = True Then
                MsgBox("客户编号:" & Khxx.Khbh & " 已存在，更改失败！", MsgBoxStyle.Information)
                Return False
            End If
        End If
        ' Confirms the original row still exists. The update below matches on the original code,
        ' so it would otherwise change nothing.
        If is_Exist_Khbh(Sou_Khbh) = False Then
            MsgBox(Sou_Khbh & " 不存在(可能已被其它用户删除或修改)，操作不成功！", MsgBoxStyle.Information)
            Return False
        End If
        ' Under Option Compare Text this comparison ignores case, so changing only the letter case
        ' of the name skips the duplicate prompt.
        If Khxx.Khmc <> Sou_Khmc Then
            If is_Exist_Khmc(Khxx.Khmc, Sou_Khbh) = True Then
                If MsgBox("客户名称:" & Khxx.Khmc & " 已存在，您确认要更改吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return False
            End If
        End If
        Dim Old_Zje As Decimal = 0
        Dim tmp As Decimal
        ' The old 总金额 is read before the transaction starts. tmp absorbs the other four outputs,
        ' which are not needed.
        Get_kh_Je(Sou_Khbh, Old_Zje, tmp, tmp, tmp, tmp)

        CNmain.BeginTransaction()
        Try
            CNmain.RunSql("update [客户信息] set " & Field_Values_Sql(False) & " where [客户编号]='" & Sql_Text(Sou_Khbh) & "'")
            ' Runs after the row update, inside the same transaction. Under Option Compare Text
            ' this <> ignores case, so a case-only code change skips Kh_Chg_Khbh while the row
            ' itself still gets the new spelling.
            If Sou_Khbh <> Khxx.Khbh Then Kh_Chg_Khbh(Sou_Khbh, Khxx.Khbh)
            ' Only in opening setup does a changed amount rebuild the opening document. E.g.
            ' stored 300 with Khxx.Zje 500 gives KH_Save_qc_dj(new code, new code, 500). In other
            ' modes Zje edits are ignored, because the update form does not write amounts.
            If LOA_Int_qcjz_flag = 1 And Khxx.Zje <> Old_Zje Then
                If KH_Save_qc_dj(Khxx.Khbh, Khxx.Khbh, Khxx.Zje) = False Then
                    CNmain.Rollback()
                    Return False
                End If
            End If
            If Khxx.Lb <> "" Then Lb_Add_IfNot_Exist(Khxx.Lb)
            CNmain.Commit()
            ' The log text shows the rename, e.g. 更改客户:K0001->K0002, or only the original code
            ' when it is unchanged.
            Sysrec_Add(Now, OC_Curr_Gh, "更改客户:" & Sou_Khbh & IIf(Sou_Khbh <> Khxx.Khbh, "->" & Khxx.Khbh, ""))
            Return True
        Catch err As Exception
            CNmain.Rollback()
            MsgBox("客户更改失败！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>客户编号改变：各表中的客户编号一起改。</summary>
    Private Sub Kh_Chg_Khbh(ByVal SouKhbh As String, ByVal NewKhbh As String)
        ' Runs inside KH_Chg's transaction and has no error handling, so any failing statement
        ' rolls back the whole change. Tables with a 客户编号 column are renamed directly. Tables
        ' shared with other party types are renamed only where 单位类型 is 客户.
        Dim S As String = Sql_Text(SouKhbh), N As String = Sql_Text(NewKhbh)
        For Each T As String In New String() {"批发总表", "批发待审核单总表", "wj批发单价", "商品调拨数", "调拨单", "调拨待审核单", "结帐表_客户"}
            CNmain.RunSql("update [" & T & "] set [客户编号]='" & N & "' where [客户编号]='" & S & "'")
        Next
        For Each T As String In New String() {"收款单", "其它收入", "费用支出"}
            CNmain.RunSql("update [" & T & "] set [单位类型_单位编号]='" & N & "' where [单位类型]='客户' and [单位类型_单位编号]='" & S & "'")
        Next
        '期初单的单据编号随客户编号
        CNmain.RunSql("update [批发总表] set [单据编号]='QCJZ_" & N & "' where [单据编号]='QCJZ_" & S & "'")
        ' The opening receipt is linked through 单据类型_单据编号, so it is renamed the same way, e.g.
        ' QCJZ_K0001 becomes QCJZ_K0002.
        CNmain.RunSql("update [收款单] set [单据类型_单据编号]='QCJZ_" & N & "' where [单据类型_单据编号]='QCJZ_" & S & "'")
    End Sub

    ''' <summary>删除客户：有业务单据或欠款的客户不能删除。</summary>
    Public Function KH_Del(ByVal Khbh() As String) As Boolean
        ' A Nothing or empty array shows a prompt and returns False before any query runs.
        If IsNothing(Khbh) OrElse Khbh.GetUpperBound(0) = -1 Then MsgBox("请先选择一个客户！", MsgBoxStyle.Information) : Return False
        Dim dc As OleDbDataReader = Nothing
        Dim All_Ok As Boolean = True
        Try
            ' Each code is processed independently with its own checks and its own transaction. A
            ' refusal or a user's No skips only that code and sets the result to False, while
            ' earlier deletions stay committed.
            For i As Integer = 0 To Khbh.GetUpperBound(0)
                If ("" & Khbh(i)) = "" Then Continue For
                Dim S As String = Sql_Text(Khbh(i))
                Dim Used As String = ""
                For Each T As String In New String() {"批发总表", "批发待审核单总表", "调拨单", "调拨待审核单"}
                    ' The customer's own opening document, QCJZ_ plus the code, is excluded, so an
                    ' opening balance alone does not count as business use.
                    CNmain.RunSql("select top 1 [单据编号] from [" & T & "] where [客户编号]='" & S & "' and [单据编号]<>'QCJZ_" & S & "'", dc)
                    If dc.HasRows Then Used = T
                    dc.Close() : dc = Nothing
                    If Used <> "" Then Exit For
                Next
                If Used = "" Then
                    For Each T As String In New String() {"收款单", "其它收入", "费用支出"}
                        ' Only 收款单 carries the opening-document link, so the QCJZ_ exclusion is
                        ' added only for that table.
                        CNmain.RunSql("select top 1 [单据编号] from [" & T & "] where [单位类型]='客户' and [单位类型_单位编号]='" & S & "'" & IIf(T = "收款单", " and [单据类型_单据编号]<>'QCJZ_" & S & "'", ""), dc)
                        If dc.HasRows Then Used = T
                        dc.Close() : dc = Nothing
                        If Used <> "" Then Exit For
                    Next
                End If
                If Used <> "" Then
                    MsgBox("客户:" & Khbh(i) & " 已有业务单据(" & Used & ")，不能删除！" & vbCrLf & vbCrLf & "注:如果只是不想再使用，可以将客户设为【停用】", MsgBoxStyle.Information)
                    All_Ok = False
                    Continue For
                End If
                Dim Zje, Ysk, Yus, Zql, Yszk As Decimal
                Get_kh_Je(Khbh(i), Zje, Ysk, Yus, Zql, Yszk)
                ' A non-zero balance does not block deletion; it only asks the user, and answering
                ' No skips this code.
                If Yszk <> 0 Then
                    If MsgBox("客户:" & Khbh(i) & " 还有应收款:" & Yszk.ToString(LOA_Str_dj_xsd) & "，您确认要删除吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        All_Ok = False
                        Continue For
                    End If
                End If
                ' Deletes the opening documents, price memory and transfer counts before the
                ' customer row, all in one transaction per customer.
                CNmain.BeginTransaction()
                Try
                    CNmain.RunSql("delete * from [批发总表] where [单据编号]='QCJZ_" & S & "'")
                    ' Must run before the 收款单 delete, because the subquery finds the receipt
                    ' numbers through those 收款单 rows.
                    CNmain.RunSql("delete * from [收款单明细] where [单据编号] in (select [单据编号] from [收款单] where [单据类型_单据编号]='QCJZ_" & S & "')")
                    CNmain.RunSql("delete * from [收款单] where [单据类型_单据编号]='QCJZ_" & S & "'")
                    CNmain.RunSql("delete * from [wj批发单价] where [客户编号]='" & S & "'")
                    CNmain.RunSql("delete * from [商品调拨数] where [客户编号]='" & S & "'")
                    CNmain.RunSql("delete * from [客户信息] where [客户编号]='" & S & "'")
                    CNmain.Commit()
                Catch ex As Exception
                    CNmain.Rollback()
                    ' Rethrowing sends the error to the outer Catch. That Catch shows a message,
                    ' returns False and stops processing any remaining codes.
                    Throw
                End Try
                Sysrec_Add(Now, OC_Curr_Gh, "删除客户:" & Khbh(i))
            Next
            ' True only if every non-empty code was deleted; empty entries are skipped without
            ' affecting the result.
            Return All_Ok
        Catch err As Exception
            MsgBox("删除客户出错！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function
#End Region

#Region "窗口"
    ''' <summary>打开客户窗口(更改或查看，按权限)；Khbh 为空则打开空窗口。</summary>
    Public Function OPEN_window_KH_Look(ByVal Khbh As String) As Boolean
        Try
            Dim Frm As New frmkh("" & Khbh)
            Dim State As String = "查看客户"
            ' The window opens in change mode only when OC_Check_Ygqx returns True for 更改客户, and
            ' otherwise in view mode. Any exception returns False.
            If OC_Check_Ygqx("更改客户", False, "") Then State = "更改客户"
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

    Public Sub OPEN_window_KH_Add()
        Dim Frm As New frmkh("")
        If Frm.Set_Window_Work_State("增加客户") = False Then
            Frm.Dispose()
            Exit Sub
        End If
        Frm.ShowDialog()
        Frm.Dispose()
        ' SysVal_read("客户") runs after the dialog closes, whether or not a customer was added.
        SysVal_read("客户")
    End Sub

    ''' <summary>打开客户查找窗口选一个客户，返回其编号(取消返回 "")。</summary>
    Public Function Select_Bh() As String
        Dim Frm As New frmkh_Find
        If Frm Is Nothing OrElse Frm.IsDisposed Then Return ""
        Try
            If Frm.Set_Window_Work_State("单选") = False Then Return ""
            If Frm.ShowDialog() = DialogResult.OK Then
                ' Only the first selected code is returned. SysVal_read runs only when a selection
                ' exists.
                If Not IsNothing(Frm.Select_kh_2) AndAlso Frm.Select_kh_2.GetUpperBound(0) >= 0 Then
                    SysVal_read("客户")
                    Return Frm.Select_kh_2(0)
                End If
            End If
            Return ""
        Finally
            ' The Finally block disposes the form on every path, including the early Return after
            ' a failed state set.
            Frm.Dispose()
        End Try
    End Function
#End Region

#Region "列表"
    ''' <summary>所有客户的编号、名称(供下拉框)，按编号排序；没有客户时为空数组。</summary>
    Public ReadOnly Property Get_Khxx_To_structBhMc() As ComboboxBhMc.Struct_BhMc()
        Get
            ' Each access of this property runs a fresh query. On error the message is shown and
            ' whatever rows were read so far are returned.
            Dim L As New List(Of ComboboxBhMc.Struct_BhMc)
            Dim dc As OleDbDataReader = Nothing
            Try
                CNmain.RunSql("select [客户编号],[客户] from [客户信息] order by [客户编号]", dc)
                While dc.Read
                    Dim s As ComboboxBhMc.Struct_BhMc
                    s.Bh = OC_DbFiledVal_Ret_StrVal(dc("客户编号"))
                    s.Mc = OC_DbFiledVal_Ret_StrVal(dc("客户"))
                    L.Add(s)
                End While
            Catch err As Exception
                MsgBox("读取客户列表出错！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
            Finally
                If Not IsNothing(dc) Then dc.Close()
            End Try
            Return L.ToArray
        End Get
    End Property
#End Region

#Region "导入、导出"
    ''' <summary>
    ''' 把选中的客户导出到 fzdb_emp.mdb 的副本(导出客户信息_时间.mdb)，可以再用“从mdb文件导入”导回。
    ''' </summary>
    Public Function 导出客户到MDB(ByVal Khbh() As String, ByVal Prompt_flag As Boolean) As Integer
        ' Copies the empty template database, then writes each selected customer into the copy.
        ' The copy carries the current receivable in 总金额, and the other amounts are zero. Returns
        ' the number exported, or -1 when cancelled or on error. KH_Read overwrites Khxx for every
        ' code.
        Dim CncopyDB As MyDB = Nothing
        Dim SaveFilename As String
        Dim Out_Count As Integer = 0
        If IsNothing(Khbh) Then Return -1
        If Prompt_flag Then
            If MessageBox.Show("您现在确认要把这些客户导出生成mdb文件吗？" & vbCrLf & "复制生成的mdb文件，可以导入回到软件里" & vbCrLf & "导入方法:【客户信息】-按钮【工具】-【从mdb文件导入】", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then Return -1
        End If
        ' The file name carries a timestamp to the second, e.g. 导出客户信息_ followed by
        ' yyyyMMddHHmmss.
        SaveFilename = Get_Output_Path() & "\导出客户信息_" & Now.ToString("yyyyMMddHHmmss") & ".mdb"
        Try
            If System.IO.File.Exists(Application.StartupPath & "\" & Main_Mdb_EMP_Filename) = False Then
                MessageBox.Show("在软件路径 " & Application.StartupPath & " 里缺少 " & Main_Mdb_EMP_Filename & " 文件！", "提示")
                Return -1
            End If
            System.IO.File.Copy(Application.StartupPath & "\" & Main_Mdb_EMP_Filename, SaveFilename, True)
            CncopyDB = New MyDB
            CncopyDB.OpenDb("access", SaveFilename, "admin", Mdb_Pass, "")
            For k As Integer = 0 To Khbh.GetUpperBound(0)
                If ("" & Khbh(k)) = "" Then Continue For
                ' A missing customer asks whether to continue. No returns -1 and leaves the partly
                ' filled file on disk.
                If KH_Read(Khbh(k), "") = False Then
                    If MessageBox.Show("不能找到客户:" & Khbh(k) & " ，您要继续导出吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then Return -1
                    Continue For
                End If
                Try
                    ' Zyis is captured here, while Khxx still holds the read record; the insert
                    ' below writes zero amounts.
                    Dim Zyis As Decimal = Khxx.Zyis
                    CncopyDB.RunSql("insert into [客户信息] " & Field_Values_Sql(True))
                    '应收款作为期初金额写入总金额，导入时据此生成期初单
                    CncopyDB.RunSql("update [客户信息] set [总金额]=" & Zyis & " where [客户编号]='" & Sql_Text(Khxx.Khbh) & "'")
                    If Khxx.Lb <> "" Then
                        ' Deleting first keeps each category at most once in the file; 顺序 is taken
                        ' from the loop position, k plus one.
                        CncopyDB.RunSql("delete * from [类别] where [项目]='客户' and [类别]='" & Sql_Text(Khxx.Lb) & "'")
                        CncopyDB.RunSql("insert into [类别] (顺序,类别,类别层次,项目) values (" & (k + 1) & ",'" & Sql_Text(Khxx.Lb) & "',1,'客户')")
                    End If
                    Out_Count += 1
                Catch ex As Exception
                    ' A per-customer failure asks whether to continue. No returns -1 even if some
                    ' customers were already written.
                    If MessageBox.Show("客户:" & Khbh(k) & " 导出失败，您要继续导出吗？" & vbCrLf & ex.Message, "提示", MessageBoxButtons.YesNo) = DialogResult.No Then Return -1
                End Try
            Next
            If Prompt_flag Then
                If Out_Count > 0 Then
                    MessageBox.Show("导出成功，共导出了 " & Out_Count.ToString & " 个客户!" & vbCrLf & "导出文件:" & SaveFilename, "提示")
                Else
                    MessageBox.Show("导出失败,没有客户被导出！", "提示")
                End If
            End If
            Return Out_Count
        Catch err As Exception
            MessageBox.Show("导出客户信息有误！" & vbCrLf & err.Message, "提示")
            Return -1
        Finally
            If Not IsNothing(CncopyDB) Then CncopyDB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Lets the user pick a file and reads every row through Read_Row into Khxx_From_In_Struct,
    ''' collecting categories. It returns the row count, 0 for an empty table, and -1 on cancel or
    ''' error. The derived receivable becomes the opening amount, and the paid, prepaid and rounding
    ''' amounts become zero.
    ''' </summary>
    Private Function 导入mdb_读取客户信息(ByRef KHLB() As String) As Integer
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
            CNmdb.RunSql("select * from [客户信息] order by [客户编号]", Dc)
            While Dc.Read
                N += 1
                ReDim Preserve Khxx_From_In_Struct(N)
                Khxx_From_In_Struct(N) = Read_Row(Dc)
                ' E.g. a row with 总金额 900 and 已收款 300 imports with Zje 600. KH_Add then passes 600
                ' as the opening amount.
                Khxx_From_In_Struct(N).Zje = Khxx_From_In_Struct(N).Zyis
                Khxx_From_In_Struct(N).Zsk = 0 : Khxx_From_In_Struct(N).ZyUs = 0 : Khxx_From_In_Struct(N).Zql = 0
                ' Imported customers restart their flow number at 1 rather than keeping the file's
                ' value.
                Khxx_From_In_Struct(N).Lsh = 1
                Add_Lb(KHLB, Khxx_From_In_Struct(N).Lb)
            End While
            Return N + 1
        Catch err As Exception
            MsgBox("读取导入mdb文件的客户信息出错！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
            Return -1
        Finally
            If Not IsNothing(Dc) Then Dc.Close()
            CNmdb.Close()
        End Try
    End Function

    ''' <summary>
    ''' Collects distinct non-empty categories. An empty category is ignored, a Nothing array
    ''' becomes empty first, and a value that Check_arr_samp_strval reports present is not added
    ''' again.
    ''' </summary>
    Private Sub Add_Lb(ByRef KHLB() As String, ByVal Lb As String)
        If ("" & Lb) = "" Then Exit Sub
        If IsNothing(KHLB) Then KHLB = New String() {}
        If Check_arr_samp_strval(KHLB, Lb) Then Exit Sub
        ' The array grows by one, and the new last slot receives the category.
        ReDim Preserve KHLB(KHLB.GetUpperBound(0) + 1)
        KHLB(KHLB.GetUpperBound(0)) = Lb
    End Sub

    ''' <summary>
    ''' A missing column gives "", so every column except 客户编号 is optional in the sheet. Present
    ''' values pass through OC_Str_Rules.
    ''' </summary>
    Private Function Dr_Str(ByVal dr As DataRow, ByVal Col As String) As String
        If dr.Table.Columns.Contains(Col) = False Then Return ""
        Return OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr(Col)))
    End Function

    Private Function 导入excel_读取客户信息(ByRef KHLB() As String) As Integer
        Dim myform As New FrmFrom_Select_file("")
        myform.Find_File_Type = "Excel文件|*.xls;*.xlsx"
        myform.LBmain.Text = "选择要导入的Excel文件"
        myform.Lbfiletype.Text = "Excel文件:"
        myform.Text = myform.LBmain.Text
        myform.Look_Find_PathFilename = Con_客户信息格式范例文件
        ' Cancelling the file dialog returns -1, which 从文件导入客户 reports as nothing read.
        If myform.ShowDialog <> DialogResult.OK Then Return -1
        Dim datafile As String = myform.TxtPath_Filename.Text
        Dim N As Integer = -1
        Try
            Dim Excel_Dt As DataTable = ReadExcelToDatatable(datafile)
            ' A failed read or a sheet with no rows returns -1 without a message of its own.
            If Excel_Dt Is Nothing Then Return -1
            If Excel_Dt.Rows.Count = 0 Then Return -1
            If Excel_Dt.Columns.Contains("客户编号") = False Then
                MessageBox.Show("Excel文件中没有【客户编号】列，请参照格式范例文件！", "提示")
                Return -1
            End If
            For Each dr As DataRow In Excel_Dt.Rows
                ' Rows without a code are skipped before N advances, so array positions count only
                ' the kept rows.
                If Dr_Str(dr, "客户编号") = "" Then Continue For
                N += 1
                ReDim Preserve Khxx_From_In_Struct(N)
                Dim K As _Khxx = Nothing
                KH_Init(K)
                K.Khbh = Dr_Str(dr, "客户编号")
                K.Khmc = Dr_Str(dr, "客户")
                ' Either 客户 or 客户名称 may hold the name; 客户 wins when both are filled.
                If K.Khmc = "" Then K.Khmc = Dr_Str(dr, "客户名称")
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
                ' A non-numeric or empty cell leaves the KH_Init value of 0.
                If IsNumeric(Dr_Str(dr, "欠款期限")) Then K.Qkqx = CInt(Dr_Str(dr, "欠款期限"))
                If IsNumeric(Dr_Str(dr, "欠款上限")) Then K.Qksx = CDec(Dr_Str(dr, "欠款上限"))
                ' Empty cells keep the KH_Init defaults, 批发价 and 是.
                If Dr_Str(dr, "单价取值") <> "" Then K.Dj_Val_type = Dr_Str(dr, "单价取值")
                If Dr_Str(dr, "优先使用记忆的单价") <> "" Then K.Dj_Val_Yxjy = IIf(Get_xls_col_boolean_Val(Dr_Str(dr, "优先使用记忆的单价")), "是", "否")
                '期初应收
                Dim Qc As String = Dr_Str(dr, "应收款")
                ' 应收款 wins; 期初应收款 is read only when 应收款 is empty.
                If Qc = "" Then Qc = Dr_Str(dr, "期初应收款")
                ' E.g. "1200.5" gives Zje 1200.5, and Zyis is set to match. KH_Add later uses Zje
                ' as the opening amount.
                If IsNumeric(Qc) Then K.Zje = CDec(Qc)
                K.Zyis = K.Zje
                For i As Integer = 0 To 2
                    K.Lxr(i).Xm = Dr_Str(dr, "联系人" & (i + 1))
                    K.Lxr(i).Zw = Dr_Str(dr, "联系人职务" & (i + 1))
                    K.Lxr(i).Dh = Dr_Str(dr, "联系人电话" & (i + 1))
                    K.Lxr(i).Sj = Dr_Str(dr, "联系人手机" & (i + 1))
                    K.Lxr(i).Qq = Dr_Str(dr, "联系人qq" & (i + 1))
                    K.Lxr(i).Email = Dr_Str(dr, "联系人email" & (i + 1))
                Next
                Khxx_From_In_Struct(N) = K
                Add_Lb(KHLB, K.Lb)
            Next
            Return N + 1
        Catch err As Exception
            MsgBox("读取导入Excel文件的客户信息出错！" & vbCrLf & vbCrLf & err.Message, MsgBoxStyle.Critical)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Under Option Compare Text the Case matches ignore letter case, so "YES" and "True" also give
    ''' True. Any other text, including "否" and "0", gives False.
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
    ''' 从 Excel 或 mdb 文件导入客户，已存在的编号不导入也不更新；返回导入的个数，放弃或失败返回 -1。
    ''' </summary>
    Public Function 从文件导入客户(ByVal In_Type As String, ByVal Prompt_Flag As Boolean) As Integer
        ' Reads the whole file first, then adds each customer with KH_Add("导入客户") while a progress
        ' window runs. Codes that already exist are skipped without updating. Returns the number
        ' added, or -1 on cancel, failure or an empty read.
        Dim KHLB() As String = New String() {}
        Dim N As Integer = 0
        Dim Tss_Form As frmproc_in = Nothing
        Khxx_From_In_Struct = Nothing
        Try
            Dim Read_N As Integer
            ' ToUpper makes the type test case-insensitive; any value other than MDB reads an
            ' Excel file.
            If In_Type.ToUpper = "MDB" Then
                Read_N = 导入mdb_读取客户信息(KHLB)
            Else
                Read_N = 导入excel_读取客户信息(KHLB)
            End If
            ' Both cancel (-1) and an empty read (0) end here with the same message.
            If Read_N <= 0 OrElse IsNothing(Khxx_From_In_Struct) Then
                MessageBox.Show("没能读取到客户，导入失败！", "提示")
                Return -1
            End If
            If Prompt_Flag Then
                If MessageBox.Show("共从导入文件中读取到:" & Read_N.ToString & " 个客户资料，您确认要导入吗？" & vbCrLf & vbCrLf & "注:如果导入的客户编号已存在将不会再导入也不会更新！", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then Return -1
            End If
            Tss_Form = New frmproc_in(1, Read_N)
            Tss_Form.Show()
            For count As Integer = 0 To Khxx_From_In_Struct.GetUpperBound(0)
                ' The progress window's end flag stops the loop; customers already added stay
                ' added.
                If Tss_Form.Get_End_Flag = True Then Exit For
                Tss_Form.Add_1()
                ' DoEvents lets the progress window repaint and register a stop request between
                ' customers.
                Application.DoEvents()
                ' KH_Add saves Khxx, so each staged record is copied into it before the call.
                Khxx = Khxx_From_In_Struct(count)
                ' Existing codes are skipped silently and are not counted in N.
                If is_Exist_Khbh(Khxx.Khbh) Then Continue For
                If KH_Add("导入客户") = False Then
                    If MessageBox.Show("客户:" & Khxx.Khbh & " 导入失败，您要继续导入吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then Exit For
                Else
                    N += 1
                End If
            Next
            ' Every collected category is ensured, including those of skipped customers. These
            ' inserts run outside any transaction, and their errors go to the Catch below.
            For i As Integer = 0 To KHLB.GetUpperBound(0)
                Lb_Add_IfNot_Exist(KHLB(i))
            Next
            SysVal_read("客户")
            Sysrec_Add(Now, OC_Curr_Gh, "导入客户:" & N.ToString & "个")
            If Prompt_Flag Then
                MessageBox.Show("导入操作完成，共读取到" & Read_N.ToString & " 个客户，导入成功了 " & N.ToString & " 个客户!", "提示")
            End If
            Return N
        Catch err As Exception
            MessageBox.Show("导入客户信息有误！" & vbCrLf & err.Message, "提示")
            Return -1
        Finally
            If Not IsNothing(Tss_Form) Then Tss_Form.Dispose()
            ' Clearing Khxx in Finally stops the last imported record from lingering as the
            ' working record after the import.
            KH_Init(Khxx)
        End Try
    End Function
#End Region
End Class
