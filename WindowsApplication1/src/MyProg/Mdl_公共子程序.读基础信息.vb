' Loads reference lists from the database through CNmain.RunSql. It either returns them as string
' arrays or stores them in arrays shared across the module, and it also supplies date boundaries
' and an open-form lookup. Read_info_RetTOarr is the entry point for the lists: it maps an item
' name to one reader. The readers that fill shared arrays only report success as {"True"} or
' {"false"}, so callers must read those arrays afterwards. Each list reader closes its data reader
' in Finally and turns an empty table into a one-element placeholder. Option Compare Text makes
' the Select Case and form-name matches ignore case.
Option Compare Text

Namespace MyProg
Partial Module Mdl_公共子程序
    ''' <summary>
    ''' Dispatches on the item name, compared case-insensitively. Names without a dedicated case
    ''' fall through to the generic [类别] lookup, so a misspelt name never fails here but yields that
    ''' table's rows or {""}.
    ''' </summary>
    Function Read_info_RetTOarr(ByVal Item_Name As String) As String()
        '读取系统基础信息项
        Select Case Item_Name
            Case "尺码组"
                '分别读取数据到模块内hidderinfo 数组
                If Read_Cmz_Info() = True Then
                    Dim Arr() As String = {"True"}
                    Return Arr
                Else
                    ' The failure flag is spelled "false" in lower case while success is "True",
                    ' so callers doing a case-sensitive compare must match these exact strings.
                    Dim Arr() As String = {"false"}
                    Return Arr
                End If
            Case "颜色组"
                '分别读取数据到模块内hidderinfo 数组
                If Read_Ysz_Info() = True Then
                    Dim Arr() As String = {"True"}
                    Return Arr
                Else
                    Dim Arr() As String = {"false"}
                    Return Arr
                End If
            Case "仓库"
                '分别读取数据到模块内hidderinfo 数组
                If Read_CKXX_Info() = True Then
                    Dim Arr() As String = {"True"}
                    Return Arr
                Else
                    Dim Arr() As String = {"false"}
                    Return Arr
                End If
            ' These three readers return the rows themselves, and they return {""} both for an
            ' empty table and after an error.
            Case "门店名称"
                Return Read_StoreName_Info() '读取门店名称列表，正确返回拆分数组

            Case "机器编号"
                Return Read_Jqbh_Info() '读取机器编号列表，正确返回拆分数组
            Case "结算方式"
                Return Read_JSFS_Info() '读取结算方式列表，正确返回拆分数组
            Case "会员类别"
                Return Read_Hylb_Info() '读取会员类别，正确返回拆分数组
            Case "颜色"
                '分别读取数据到模块内hidderinfo 数组
                If Read_Ys_Info() = True Then
                    Dim Arr() As String = {"True"}
                    Return Arr
                Else
                    Dim Arr() As String = {"false"}
                    Return Arr
                End If
            Case "尺码"
                '分别读取数据到模块内hidderinfo 数组
                If Read_Cm_Info() = True Then
                    Dim Arr() As String = {"True"}
                    Return Arr
                Else
                    Dim Arr() As String = {"false"}
                    Return Arr
                End If

            ' Uses Item_Name as the [项目] filter value, for example "品牌" returns every [类别] row
            ' whose [项目] is "品牌", in [顺序] order.
            Case Else
                Return Read_LB_Info(Item_Name)
        End Select


    End Function

    Private Function Read_LB_Info(ByVal Item_Name As String) As String()
        '读取系统基础信息项
        Dim Arr(0) As String
        Dim i As Integer = 0
        Dim rd As OleDb.OleDbDataReader = Nothing
        Try
            ' Doubling each single quote keeps an item name such as O'Neil inside the SQL string
            ' literal.
            CNmain.RunSql("select [类别]  from [类别] where [项目]='" & Replace(Item_Name, "'", "''") & "' order by [顺序]", rd)
            ' An empty result becomes {""} rather than a zero-length array, so callers can always
            ' read element 0.
            If rd.HasRows = False Then Arr = New String() {""} : Return Arr
            Do While rd.Read '呈现数据
                ' The first row replaces the initial one-slot array, and each later row grows it
                ' by one while keeping earlier values; three rows end with indexes 0 to 2.
                If i = 0 Then ReDim Arr(i) Else ReDim Preserve Arr(i)
                Arr(i) = rd("类别")
                i += 1
            Loop
        Catch ex As Exception
            ' The error is shown to the user and then swallowed, so the caller gets the same {""}
            ' as for an empty table.
            MsgBox("读取" & Item_Name & "出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Arr = New String() {""}
            Return Arr
        Finally
            ' Finally runs on the early Return paths as well, so the reader is closed on every
            ' exit.
            If IsNothing(rd) = False Then rd.Close()
        End Try
        Return Arr
    End Function

    ''' <summary>
    ''' Returns settlement-method names in [顺序] order, with the same {""} convention for empty
    ''' results and errors.
    ''' </summary>
    Private Function Read_JSFS_Info() As String()
        '读取结算方式
        Dim Arr(0) As String
        Dim i As Integer = 0
        Dim rd As OleDb.OleDbDataReader = Nothing
        Try
            CNmain.RunSql("select [名称] from [结算方式]   order by [顺序] ", rd)
            If rd.HasRows = False Then Arr = New String() {""} : Return Arr
            Do While rd.Read '呈现数据
                If i = 0 Then ReDim Arr(i) Else ReDim Preserve Arr(i)
                Arr(i) = rd("名称")
                i += 1
            Loop
        Catch ex As Exception
            MsgBox("读取结算方式出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Arr = New String() {""}
            Return Arr
        Finally
            If IsNothing(rd) = False Then rd.Close()
        End Try
        Return Arr
    End Function

    ''' <summary>
    ''' Looks up the amount of one settlement method by exact name. It returns 0 when the name is
    ''' missing or the query fails, so a zero amount and a missing method look the same.
    ''' </summary>
    Function Get_JSFS_Je(ByVal Mc As String) As Decimal
        '读取结算方式金额
        Dim rd As OleDb.OleDbDataReader = Nothing
        Try
            CNmain.RunSql("select [金额] from [结算方式] where [名称]='" & Replace(Mc, "'", "''") & "'", rd)
            If rd.HasRows = False Then Return 0
            ' Only the first matching row is read; any further rows with the same name are
            ' ignored.
            rd.Read()
            Return OC_DbFiledVal_Ret_DecimalVal(rd("金额"))
        Catch ex As Exception
            MsgBox("读取金额出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return 0
        Finally
            If IsNothing(rd) = False Then rd.Close()
        End Try
    End Function
    ''' <summary>
    ''' Refills the shared SysVal_Ck_Info array with warehouse name and store name pairs.
    ''' </summary>
    Private Function Read_CKXX_Info() As Boolean
        '读取仓库信息
        Dim i As Integer = 0
        Dim rd As OleDb.OleDbDataReader = Nothing
        Try
            CNmain.RunSql("select [名称],[门店名称] from [仓库信息]   order by [顺序] ", rd)
            ' With no warehouses the array still gets one entry with empty names and the call
            ' counts as a success.
            If rd.HasRows = False Then ReDim SysVal_Ck_Info(0) : SysVal_Ck_Info(0).CkName = "" : SysVal_Ck_Info(0).StoreName = "" : Return True
            Do While rd.Read '呈现数据
                ' The array is rebuilt from scratch, so entries left by an earlier call are
                ' discarded once the first row arrives.
                If i = 0 Then ReDim SysVal_Ck_Info(i) Else ReDim Preserve SysVal_Ck_Info(i)
                SysVal_Ck_Info(i).CkName = rd("名称")
                SysVal_Ck_Info(i).StoreName = OC_DbFiledVal_Ret_StrVal(rd("门店名称"))
                i += 1
            Loop
            Return True
        Catch ex As Exception
            MsgBox("读取仓库信息出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If IsNothing(rd) = False Then rd.Close()
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds Sysval_Cmz_Info, one entry per size group ordered by [id], each holding its group
    ''' name and its list of sizes.
    ''' </summary>
    Private Function Read_Cmz_Info() As Boolean
        '读取尺码组
        Dim i As Integer = 0
        Dim rd As OleDb.OleDbDataReader = Nothing
        Try
            If IsNothing(rd) = False Then rd.Close()
            CNmain.RunSql("select   名称,尺码   from spcmz  order by [id] ", rd)
            ' An empty table leaves one group with an empty name and a one-element size list of
            ' "", so index 0 is always valid.
            If rd.HasRows = False Then ReDim Sysval_Cmz_Info(0) : Sysval_Cmz_Info(0).mc = "" : ReDim Sysval_Cmz_Info(0).cm(0) : Sysval_Cmz_Info(0).cm(0) = "" : Return True
            Do While rd.Read '呈现数据
                If i = 0 Then ReDim Sysval_Cmz_Info(i) Else ReDim Preserve Sysval_Cmz_Info(i)
                Sysval_Cmz_Info(i).mc = rd("名称")
                ' The sizes are stored as one pipe-separated field. "S|M|L" becomes {"S","M","L"},
                ' and an empty field becomes {""}.
                Sysval_Cmz_Info(i).cm = rd("尺码").ToString.Split("|"c)
                i += 1
            Loop
            Return True
        Catch ex As Exception
            MsgBox("读取尺码组信息出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If IsNothing(rd) = False Then rd.Close()
        End Try

    End Function

    ''' <summary>
    ''' Mirrors Read_Cmz_Info for colour groups, splitting the [颜色] field on "|" into
    ''' Sysval_Ysz_Info(i).ys.
    ''' </summary>
    Private Function Read_Ysz_Info() As Boolean
        '读取颜色组
        Dim i As Integer = 0
        Dim rd As OleDb.OleDbDataReader = Nothing
        Try
            If IsNothing(rd) = False Then rd.Close()
            CNmain.RunSql("select   名称,颜色   from spysz  order by [id] ", rd)
            If rd.HasRows = False Then ReDim Sysval_Ysz_Info(0) : Sysval_Ysz_Info(0).mc = "" : ReDim Sysval_Ysz_Info(0).ys(0) : Sysval_Ysz_Info(0).ys(0) = "" : Return True
            Do While rd.Read '呈现数据
                If i = 0 Then ReDim Sysval_Ysz_Info(i) Else ReDim Preserve Sysval_Ysz_Info(i)
                Sysval_Ysz_Info(i).mc = rd("名称")
                Sysval_Ysz_Info(i).ys = rd("颜色").ToString.Split("|"c)
                i += 1
            Loop
            Return True
        Catch ex As Exception
            MsgBox("读取颜色组信息出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If IsNothing(rd) = False Then rd.Close()
        End Try
    End Function

    ''' <summary>
    ''' Fills SysVal_Ys_Info with code and name pairs from the colour rows of the shared colour/size
    ''' table.
    ''' </summary>
    Private Function Read_Ys_Info() As Boolean
        '读取颜色信息（编号和名称）
        Dim i As Integer = 0
        Dim rd As OleDb.OleDbDataReader = Nothing
        Try
            ' Colours and sizes share one table and are told apart only by the literal [项目] value.
            CNmain.RunSql("select 编号,名称 from [颜色尺码表]  where 项目='颜色'  order by [顺序] ", rd)
            If rd.HasRows = False Then ReDim SysVal_Ys_Info(0) : SysVal_Ys_Info(0).bh = "" : SysVal_Ys_Info(0).mc = "" : Return True
            Do While rd.Read '呈现数据
                If i = 0 Then ReDim SysVal_Ys_Info(i) Else ReDim Preserve SysVal_Ys_Info(i)
                SysVal_Ys_Info(i).bh = rd("编号")
                SysVal_Ys_Info(i).mc = OC_DbFiledVal_Ret_StrVal(rd("名称"))
                i += 1
            Loop
            Return True
        Catch ex As Exception
            MsgBox("读取颜色信息出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If IsNothing(rd) = False Then rd.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same as Read_Ys_Info, but it takes the size rows and fills SysVal_Cm_Info.
    ''' </summary>
    Private Function Read_Cm_Info() As Boolean
        '读取尺码信息（编号和名称）
        Dim i As Integer = 0
        Dim rd As OleDb.OleDbDataReader = Nothing
        Try
            CNmain.RunSql("select 编号,名称 from [颜色尺码表] where 项目='尺码'   order by [顺序] ", rd)
            If rd.HasRows = False Then ReDim SysVal_Cm_Info(0) : SysVal_Cm_Info(0).bh = "" : SysVal_Cm_Info(0).mc = "" : Return True
            Do While rd.Read '呈现数据
                If i = 0 Then ReDim SysVal_Cm_Info(i) Else ReDim Preserve SysVal_Cm_Info(i)
                SysVal_Cm_Info(i).bh = rd("编号")
                SysVal_Cm_Info(i).mc = OC_DbFiledVal_Ret_StrVal(rd("名称"))
                i += 1
            Loop
            Return True
        Catch ex As Exception
            MsgBox("读取尺码信息出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If IsNothing(rd) = False Then rd.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns store names in [顺序] order, or {""} when empty or on error.
    ''' </summary>
    Private Function Read_StoreName_Info() As String()
        '读取门店名称列表
        Dim Arr(0) As String
        Dim i As Integer = 0
        Dim rd As OleDb.OleDbDataReader = Nothing
        Try
            CNmain.RunSql("select [名称] from [门店信息]   order by [顺序] ", rd)
            If rd.HasRows = False Then Arr = New String() {""} : Return Arr
            Do While rd.Read '呈现数据
                If i = 0 Then ReDim Arr(i) Else ReDim Preserve Arr(i)
                Arr(i) = rd("名称")
                i += 1
            Loop
        Catch ex As Exception
            MsgBox("读取门店信息出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Arr = New String() {""}
            Return Arr
        Finally
            If IsNothing(rd) = False Then rd.Close()
        End Try
        Return Arr
    End Function
    ''' <summary>
    ''' Returns default machine numbers sorted by the number column itself, with the same {""}
    ''' convention.
    ''' </summary>
    Private Function Read_Jqbh_Info() As String()
        '读取默认机器编号列表
        Dim Arr(0) As String
        Dim i As Integer = 0
        Dim rd As OleDb.OleDbDataReader = Nothing
        Try
            CNmain.RunSql("select [机器编号] from [默认机器信息]   order by [机器编号] ", rd)
            If rd.HasRows = False Then Arr = New String() {""} : Return Arr
            Do While rd.Read '呈现数据
                If i = 0 Then ReDim Arr(i) Else ReDim Preserve Arr(i)
                Arr(i) = rd("机器编号")
                i += 1
            Loop
        Catch ex As Exception
            MsgBox("读取机器编号出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Arr = New String() {""}
            Return Arr
        Finally
            If IsNothing(rd) = False Then rd.Close()
        End Try
        Return Arr
    End Function
    ''' <summary>
    ''' Returns member category names, or {""} when empty or on error.
    ''' </summary>
    Private Function Read_Hylb_Info() As String()
        '读取会员类别
        Dim Arr(0) As String
        Dim i As Integer = 0
        Dim rd As OleDb.OleDbDataReader = Nothing
        Try
            ' There is no ORDER BY here, so the list order is whatever the database returns.
            CNmain.RunSql("select [类别名称] from [会员类别]  ", rd)
            If rd.HasRows = False Then Arr = New String() {""} : Return Arr
            Do While rd.Read '呈现数据
                If i = 0 Then ReDim Arr(i) Else ReDim Preserve Arr(i)
                Arr(i) = rd("类别名称")
                i += 1
            Loop
        Catch ex As Exception
            MsgBox("读取会员类别出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Arr = New String() {""}
            Return Arr
        Finally
            If IsNothing(rd) = False Then rd.Close()
        End Try
        Return Arr
    End Function

    ''' <summary>
    ''' Returns midnight on the first day of the previous month.
    ''' </summary>
    Function Get_UpMonth_First_Date000000() As Date

        Dim dt As Date
        ' Subtracting (day - 1) days reaches the 1st; on the 15th this is AddDays(-14).
        dt = Date.Today.AddDays(0 - Date.Today.Day + 1) '本月第1日
        dt = dt.AddMonths(-1)
        ' The string is turned back into a Date by implicit conversion, which parses it under the
        ' current culture.
        Return (dt.ToString("yyyy-MM-dd") & " 00:00:00")
    End Function
    Function Get_CurWeek_First_DateTime() As Date
        ' Weekday with Monday as first day gives Monday = 1 and Sunday = 7, so going back
        ' (Weekday - 1) days reaches this week's Monday, also on Sunday. The time is one second
        ' past midnight, and the string built
        ' with OC_format_Date must parse back as a Date.
        Dim dt As Date = (DateAdd(DateInterval.Day, 0 - (Weekday(Now(), FirstDayOfWeek.Monday) - 1), Date.Today).ToString(OC_format_Date) & " 00:00:01")
        Return dt
    End Function
    ''' <summary>
    ''' Returns the first day of this month with no time part, because Date.Today is already at
    ''' midnight.
    ''' </summary>
    Function Get_CurMonth_First_Date() As Date

        Dim dt As Date
        dt = Date.Today.AddDays(0 - Date.Today.Day + 1) '本月第1日
        Return dt
    End Function
    ''' <summary>
    ''' Gives the same moment as Get_CurMonth_First_Date, built through a formatted string.
    ''' </summary>
    Function Get_CurMonth_First_DateAndTime() As Date

        Dim dt As Date
        dt = Date.Today.AddDays(0 - Date.Today.Day + 1) '本月第1日
        Return (dt.ToString("yyyy-MM-dd") & " 00:00:00")
    End Function
    ''' <summary>
    ''' Returns the last day of the current month at midnight.
    ''' </summary>
    Function Get_CurMonth_End_Date() As Date

        Dim dt As Date
        dt = Today
        dt = dt.AddMonths(1) '下一月
        ' Works because AddMonths clamps the day. On the 31st, before a 30-day month, it lands on
        ' the 30th, and subtracting 30 days gives the 31st of this month.
        dt = dt.AddDays(0 - dt.Day) '上一月的最后一天
        Return dt
    End Function
    ''' <summary>
    ''' Start of today, used as an inclusive lower bound.
    ''' </summary>
    Function Get_CurToday_DateAndTime000000() As Date
        Return (Date.Today.ToString("yyyy-MM-dd") & " 00:00:00")
    End Function
    ''' <summary>
    ''' End of today to whole-second precision; any time with a fraction of a second after 23:59:59
    ''' falls outside this bound.
    ''' </summary>
    Function Get_CurToday_DateAndTime235959() As Date
        Return (Date.Today.ToString("yyyy-MM-dd") & " 23:59:59")
    End Function
    ''' <summary>
    ''' Combines the month-end date with 23:59:59 as an inclusive upper bound for the month.
    ''' </summary>
    Function Get_CurMonth_End_DateAndTime() As Date
        Return (Get_CurMonth_End_Date().ToString("yyyy-MM-dd") & " 23:59:59")
    End Function
    ''' <summary>
    ''' Finds an open form by its Name property, ignoring case, and returns the first match. It
    ''' returns Nothing when no such form is open.
    ''' </summary>
    Function Check_WinForm_Open(ByVal Find_Form_Name As String) As Form
        For Each win As Form In Application.OpenForms
            If win.Name = Find_Form_Name Then Return win
        Next
        Return Nothing
    End Function

End Module
End Namespace
