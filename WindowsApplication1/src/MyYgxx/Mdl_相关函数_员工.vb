Option Compare Text

Imports System.Data.OleDb
Imports WindowsApplication1.MyProg.Mdl_公共子程序

Namespace MyYgxx
''' <summary>
''' Reads and checks employee records in 员工信息 and group rights in 员工用户组 through CNmain, building SQL
''' text with single quotes doubled by Sql_Str. Rights are :name: lists, so OC_Read_Ygqx joins group
''' rights and store/warehouse rights by plain concatenation, and OC_Check_Ygqx tests membership by
''' searching for the colon-wrapped name. Errors show a message box and give an empty or False
''' result. Two caches live at module level: the last store's staff numbers here, and the current
''' user's rights in OC_Curr_Gh_Qx.
''' </summary>
Module Mdl_相关函数_员工
    '员工信息: 工号,姓名,密码,用户组,门店名称,门店仓库权限,备注
    '员工用户组: 名称,权限
    '权限与门店仓库权限都是 :权限名: 连接起来的字符串，例如 :进入系统::系统设置:、:所有仓库::所有门店:、:仓库1[查看]::门店1[操作]:

    '门店员工工号的缓存，Get_StoreName_All_Gh(门店,True) 时重新读取
    Private Cache_StoreName As String = Nothing
    ''' <summary>
    ''' Is Nothing both before the first read and when the cached store had no staff.
    ''' </summary>
    Private Cache_StoreName_Gh() As String = Nothing

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside '...' in SQL text, e.g. a'b becomes
    ''' a''b; Nothing becomes an empty string.
    ''' </summary>
    Private Function Sql_Str(ByVal Val As String) As String
        If Val Is Nothing Then Return ""
        Return Replace(Val, "'", "''")
    End Function

    ''' <summary>
    ''' 读取所有员工的工号，按工号排序；没有员工时返回空数组(上界为-1)
    ''' </summary>
    Public Function Get_ygxx_gh_To_Arr() As String()
        Dim Dr As OleDbDataReader = Nothing
        ' Ret(-1) is a zero-length array, so callers get an empty array rather than Nothing when
        ' there are no rows; after a read error they get the numbers read so far.
        Dim Ret(-1) As String
        Dim i As Integer = -1
        Try
            CNmain.RunSql("select [工号] from [员工信息] order by [工号]", Dr)
            While Dr.Read
                i += 1
                ReDim Preserve Ret(i)
                Ret(i) = OC_DbFiledVal_Ret_StrVal(Dr("工号"))
            End While
        Catch ex As Exception
            MessageBox.Show("读取员工工号失败！" & vbCrLf & ex.Message)
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
        Return Ret
    End Function

    ''' <summary>
    ''' 返回某门店的所有员工工号(员工信息.门店名称 为此门店，或没有指定门店、或为所有门店)
    ''' ReRead_Flag=True 时重新从数据库读取，否则同一门店使用上次读取的结果
    ''' 没有员工时返回 Nothing
    ''' </summary>
    Public Function Get_StoreName_All_Gh(ByVal StoreName As String, ByVal ReRead_Flag As Boolean) As String()
        If StoreName Is Nothing Then StoreName = ""
        ' A cache hit needs the same store as the last successful read; ReRead_Flag True always
        ' goes to the database.
        If ReRead_Flag = False AndAlso Cache_StoreName IsNot Nothing AndAlso Cache_StoreName = StoreName Then
            Return Cache_StoreName_Gh
        End If

        Dim Dr As OleDbDataReader = Nothing
        Dim Ret() As String = Nothing
        Dim i As Integer = -1
        Try
            Dim Sql As String = "select [工号] from [员工信息]"
            ' An empty name or 所有门店 adds no filter, so every employee is listed; otherwise staff
            ' with no store or with 所有门店 also match.
            If StoreName <> "" And StoreName <> "所有门店" Then
                Sql &= " where [门店名称]='" & Sql_Str(StoreName) & "' or [门店名称]='所有门店' or [门店名称]='' or [门店名称] is null"
            End If
            Sql &= " order by [工号]"
            CNmain.RunSql(Sql, Dr)
            While Dr.Read
                i += 1
                ReDim Preserve Ret(i)
                Ret(i) = OC_DbFiledVal_Ret_StrVal(Dr("工号"))
            End While
            ' The cache is set only after a read without error, and it stores Nothing when no row
            ' came back.
            Cache_StoreName = StoreName
            Cache_StoreName_Gh = Ret
        Catch ex As Exception
            MessageBox.Show("读取门店员工信息失败！" & vbCrLf & ex.Message)
            Ret = Nothing
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
        Return Ret
    End Function

    ''' <summary>
    ''' 由工号取员工姓名；工号不存在返回空字符串
    ''' </summary>
    Public Function OC_Get_Ygname_From_Gh(ByVal Gh As String) As String
        Dim Dr As OleDbDataReader = Nothing
        If Gh Is Nothing OrElse Gh = "" Then Return ""
        Try
            CNmain.RunSql("select [工号],[姓名] from [员工信息] where [工号]='" & Sql_Str(Gh) & "'", Dr)
            ' An unknown number returns an empty string from inside Try; Finally still closes the
            ' reader.
            If Not Dr.Read Then Return ""
            Dim Name As String = OC_DbFiledVal_Ret_StrVal(Dr("姓名"))
            '没有填写姓名的员工也是存在的，用工号代替
            If Name = "" Then Name = OC_DbFiledVal_Ret_StrVal(Dr("工号"))
            Return Name
        Catch ex As Exception
            MessageBox.Show("读取员工信息失败！" & vbCrLf & ex.Message)
            Return ""
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
    End Function

    ''' <summary>
    ''' 检查工号的密码，密码不正确时提示并返回False
    ''' </summary>
    Public Function OC_Check_Ygpass(ByVal Pass As String, ByVal Gh As String) As Boolean
        Dim Dr As OleDbDataReader = Nothing
        If Pass Is Nothing Then Pass = ""
        Try
            CNmain.RunSql("select [密码] from [员工信息] where [工号]='" & Sql_Str(Gh) & "'", Dr)
            If Not Dr.Read Then
                MessageBox.Show("工号不存在，请重新选择！")
                Return False
            End If
            '密码区分大小写
            If String.CompareOrdinal(OC_DbFiledVal_Ret_StrVal(Dr("密码")), Pass) <> 0 Then
                MessageBox.Show("密码不正确，请重新输入！")
                Return False
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("检查员工密码失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
    End Function

    ''' <summary>
    ''' 修改员工密码(断网模式时同时修改主机上的密码)
    ''' </summary>
    Public Function OC_Chg_Ygpass(ByVal Gh As String, ByVal NewPass As String) As Boolean
        Try
            ' The server-side change runs first; when it returns False the local table is left as
            ' it was.
            If OffLineSale.Mdl_断网销售.Chg_Server_Yg_Pass(Gh, NewPass) = False Then Return False
            CNmain.RunSql("update [员工信息] set [密码]='" & Sql_Str(NewPass) & "' where [工号]='" & Sql_Str(Gh) & "'")
            Return True
        Catch ex As Exception
            MessageBox.Show("修改密码失败！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 读取工号的所有权限：所属用户组的权限 + 员工的门店仓库权限
    ''' Gh 为空时读取当前登录工号(OC_Curr_Gh)；工号不存在返回空字符串
    ''' </summary>
    Public Function OC_Read_Ygqx(ByVal Gh As String) As String
        Dim Dr As OleDbDataReader = Nothing
        Dim Group As String = "", StoreCk As String = "", Qx As String = ""
        If Gh Is Nothing OrElse Gh = "" Then Gh = OC_Curr_Gh
        If Gh Is Nothing OrElse Gh = "" Then Return ""
        Try
            CNmain.RunSql("select [用户组],[门店仓库权限] from [员工信息] where [工号]='" & Sql_Str(Gh) & "'", Dr)
            If Not Dr.Read Then Return ""
            Group = OC_DbFiledVal_Ret_StrVal(Dr("用户组"))
            StoreCk = OC_DbFiledVal_Ret_StrVal(Dr("门店仓库权限"))
            ' Closing and clearing Dr before the second query lets the same variable hold the next
            ' reader and keeps Finally from closing the first one twice.
            Dr.Close() : Dr = Nothing

            If Group <> "" Then
                CNmain.RunSql("select [权限] from [员工用户组] where [名称]='" & Sql_Str(Group) & "'", Dr)
                If Dr.Read Then Qx = OC_DbFiledVal_Ret_StrVal(Dr("权限"))
            End If
            ' Example: group rights :进入系统: plus :仓库1[查看]: give :进入系统::仓库1[查看]:; an empty or
            ' unknown group contributes nothing.
            Return Qx & StoreCk
        Catch ex As Exception
            MessageBox.Show("读取员工权限失败！" & vbCrLf & ex.Message)
            Return ""
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
    End Function

    ''' <summary>
    ''' 检查工号是否有某权限(权限字符串中含有 :权限名: )
    ''' Gh 为空时检查当前登录工号；Prompt_Flag=True 时没有权限会提示
    ''' </summary>
    Public Function OC_Check_Ygqx(ByVal Qx_Name As String, Optional ByVal Prompt_Flag As Boolean = True, Optional ByVal Gh As String = "") As Boolean
        Dim Qx As String
        If Gh Is Nothing Then Gh = ""
        If Gh = "" OrElse Gh = OC_Curr_Gh Then
            '当前工号使用登录时读取的权限
            If OC_Curr_Gh_Qx = "" Then OC_Curr_Gh_Qx = OC_Read_Ygqx(OC_Curr_Gh)
            Qx = OC_Curr_Gh_Qx
        Else
            Qx = OC_Read_Ygqx(Gh)
        End If
        If Qx Is Nothing Then Qx = ""
        ' Colons on both sides keep 仓库1 from matching inside :仓库10[查看]:, and the search ignores
        ' case.
        If Qx.IndexOf(":" & Qx_Name & ":", StringComparison.OrdinalIgnoreCase) >= 0 Then Return True

        If Prompt_Flag = True Then
            MsgBox("权限不够，操作不允许！" & vbCrLf & vbCrLf & _
                   "此操作需要【" & Qx_Name & "】权限", MsgBoxStyle.Information)
        End If
        Return False
    End Function

End Module
End Namespace
