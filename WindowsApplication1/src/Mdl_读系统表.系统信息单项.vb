' Reads and writes single name/value rows of the 新系统信息 table through CNsys.RunSql, doubling single
' quotes in every literal. The writer tries an update first and inserts only when no row changed.
Option Compare Text

Imports System.Text

Partial Module Mdl_读系统表
    ''' <summary>
    ''' 读系统表里的参数  比如读 HYOPT_YHMSG_Mode  系统表里的值，里面保存了短信应发模式，用到在零售台初始化时，查询短信回收执行情况  当做全局变量 的 隐藏参数
    ''' 假如系统表 没有 这个参数名，则返回空字符串
    ''' </summary>
    Public Function Read_gsxx_simp_para(ByVal Para_name As String) As String
        Dim SDR As Data.OleDb.OleDbDataReader = Nothing
        Try
            ' Doubling each quote keeps a name containing ' inside one SQL literal; RunSql hands
            ' back the open reader in SDR.
            CNsys.RunSql("select 参数名,值 from 新系统信息 where 参数名='" & Replace(Para_name, "'", "''") & "'", SDR)

            If Not SDR.HasRows Then
                Return ""
            End If
            ' If several rows share the name, only the first one read is returned.
            SDR.Read()
            Return SDR("值")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return ""
        Finally
            ' The reader is closed on every exit, including the early empty-result return and the
            ' error path.
            If Not IsNothing(SDR) Then SDR.Close()
        End Try
    End Function


    ''' <summary>
    ''' 写系统表里的参数 如果系统表  新系统信息  没有这个参数则插入，否则更新
    ''' </summary>
    ''' <param name="Para_Val">val,varchar类型</param>
    Public Function write_gsxx_simp_para(ByVal Para_name As String, ByVal Para_Val As String) As Boolean
        Dim CMD As New Data.OleDb.OleDbCommand, rec_num As Integer
        Try
            SQLstr = New StringBuilder
            SQLstr.Append("update  [新系统信息] set 值 = '").Append(Replace(Para_Val, "'", "''")).Append("' where 参数名='").Append(Replace(Para_name, "'", "''")).Append("'")

            CNsys.RunSql(SQLstr.ToString, rec_num)

            ' A count of 0 means no row has this name yet, so one is inserted.
            If rec_num < 1 Then
                SQLstr = New StringBuilder
                SQLstr.Append("insert into  [新系统信息] (参数名,值) values ('").Append(Replace(Para_name, "'", "''")).Append("','").Append(Replace(Para_Val, "'", "''")).Append("')")

                CNsys.RunSql(SQLstr.ToString)
            End If

            Return True
        Catch ex As Exception
            ' Failures are shown in a message box and reported to the caller as False.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
End Module
