' Closes the opening-balance period, tests database connections, picks folders, and copies table
' rows between the main database and an Access file. END_QCJZ reads every nonzero stock row into
' Class_SP records, then writes them and the saved settings inside one transaction on CNmain. The
' copy routines first read the column lists of both tables, skipping any column named id, and
' check them with Compare_Arr_Samp. They then build one literal insert statement per row. Option
' Compare Text makes plain string comparisons here ignore case.
Option Compare Text

Imports System.Data.OleDb
Imports System.IO
Imports WindowsApplication1.MyRunTimes
Namespace MyProg
Partial Module Mdl_公共子程序
#Region "期初建帐"
    ''' <summary>
    ''' Returns True without any work when offline or when the period is already closed. Otherwise
    ''' it asks the user, collects stock rows, and records them as opening-balance entries.
    ''' Prompt_Already_NoQcstate_Flag decides whether the "already closed" and "finished" messages
    ''' are shown.
    ''' </summary>
    Public Function END_QCJZ(Optional ByVal Prompt_Already_NoQcstate_Flag As Boolean = False) As Boolean
        If OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag = True Then '如果是断网状态
            Return True
        End If
        ' A stored value of 0 means the period has already been closed.
        LOA_Int_qcjz_flag = OC_DbFiledVal_Ret_IntegetVal(Read_sysinfo_simp_para("期初建帐"))
        If LOA_Int_qcjz_flag = 0 Then
            If Prompt_Already_NoQcstate_Flag = True Then MessageBox.Show("系统已经结束期初了，不用再次操作此功能！")
            Return True
        End If


        ' The default button is No, and a No answer returns False before anything is read or
        ' written.
        If MsgBox("系统将结束期初建帐状态，你现在要继续吗？" & vbCr & vbCr & "注:结束期初后不能再录入期初的金额与数量" & vbCr & vbCr & "        可以使用【工具】菜单下的【系统重建】功能恢复为期初状态", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "提示") = vbNo Then Return False

        Dim Sp As New Class_SP
        Dim mRs As OleDbDataReader = Nothing
        ' Every record built below carries this one timestamp, taken three minutes before the
        ' current time.
        Dim CurDateTime As Date = Now.AddMinutes(-3)

        Dim I As Integer = -1
        Dim GG As Integer

        Try

            ' The left join keeps stock rows whose product has no row in 新商品信息, so their 成本单价
            ' comes back as a database null.
            CNmain.RunSql("select ck.商品编号,ck.颜色,ck.尺码,ck.数量,ck.仓库,sp.成本单价 from spyscmb ck left join 新商品信息 sp on ck.商品编号=sp.商品编号 where ck.数量<>0", mRs)
            While mRs.Read

                I += 1
                ' The array grows by one slot per row read, keeping the earlier entries.
                ReDim Preserve Sp.Kcdtb_Arr(I)

                Sp.Kcdtb_Arr(i).djbh = ""
                Sp.Kcdtb_Arr(i).dwbh = ""
                Sp.Kcdtb_Arr(i).dwmc = ""
                Sp.Kcdtb_Arr(i).rq = CurDateTime.ToString(OC_format_DateTime)
                Sp.Kcdtb_Arr(i).ywlx = YwDj_Type.Qcjz
                Sp.Kcdtb_Arr(i).ck = mRs("仓库")
                Sp.Kcdtb_Arr(i).Ys = mRs("颜色")
                Sp.Kcdtb_Arr(i).Cm = mRs("尺码")
                Sp.Kcdtb_Arr(i).spbh = mRs("商品编号")
                Sp.Kcdtb_Arr(i).sl = mRs("数量")
                Sp.Kcdtb_Arr(i).dj = OC_DbFiledVal_Ret_DecimalVal(mRs("成本单价"))
                ' Amount is quantity times cost price, for example 5 × 12.50 = 62.50. The cost
                ' amount on the next lines holds the same figure.
                Sp.Kcdtb_Arr(i).je = OC_DbFiledVal_Ret_DecimalVal(mRs("数量")) * OC_DbFiledVal_Ret_DecimalVal(mRs("成本单价"))

                Sp.Kcdtb_Arr(i).cbdj = OC_DbFiledVal_Ret_DecimalVal(mRs("成本单价"))
                Sp.Kcdtb_Arr(i).cbje = OC_DbFiledVal_Ret_DecimalVal(mRs("数量")) * OC_DbFiledVal_Ret_DecimalVal(mRs("成本单价"))

                Sp.Kcdtb_Arr(i).gh = ""
                Sp.Kcdtb_Arr(i).ywy = ""
                Sp.Kcdtb_Arr(i).fdl = Nothing
                Sp.Kcdtb_Arr(i).fdje = Nothing
                Sp.Kcdtb.StoreName = ""
            End While

            ' The reader is closed before the transaction starts.
            If IsNothing(mRs) = False Then mRs.Close()

        Catch ex As Exception
            ' A read failure returns False with the flag still holding its stored value, and
            ' nothing is written.
            MsgBox("结束期初状态失败_读取当前期初值失败！", MsgBoxStyle.Critical)
            If IsNothing(mRs) = False Then mRs.Close()
            Return False
        End Try


        Try
            ' The flag is cleared in memory first, then the stock records and the saved settings
            ' are written in one transaction that Write_sysinfo commits last. If a record fails
            ' part way, it is rolled back and the period stays open.
            LOA_Int_qcjz_flag = 0 '必须放在前面，因为调用了kcdtb_add 函数
            CNmain.BeginTransaction()
            ' With no records, the loop is skipped and Write_sysinfo still runs, so the period
            ' closes with no opening entries.
            If Not I = -1 Then
                For GG = 0 To Sp.Kcdtb_Arr.GetUpperBound(0)
                    ' Stops at the first record that kcdtb_add rejects. Lab_U7 then rolls back and
                    ' returns False without showing the completion message.
                    If Not Sp.kcdtb_add(Sp.Kcdtb_Arr(GG)) Then
                        GoTo Lab_U7
                    End If
                Next
            End If
            Write_sysinfo()
            If Prompt_Already_NoQcstate_Flag = True Then MessageBox.Show("结束期初操作完成，您可以开始录入业务单据！")

            Return True

        Catch ex As Exception
            ' The flag is reset to 1, not to whatever nonzero value it held before.
            CNmain.Rollback()
            LOA_Int_qcjz_flag = 1
            MsgBox("结束期初状态失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If IsNothing(mRs) = False Then mRs.Close()
        End Try

' Reached only through the GoTo in the write loop, with the transaction still open. It rolls back
' like the Catch block but shows no message.
Lab_U7:
        CNmain.Rollback()
        LOA_Int_qcjz_flag = 1
        If IsNothing(mRs) = False Then mRs.Close()
        Return False
    End Function
#End Region

#Region "获取指定目录下全部文件"
    ''' <summary>
    ''' The folder is created if it is missing, so a new folder yields an empty array instead of an
    ''' error. Only the top level is searched, using a pattern such as "*.mdb".
    ''' </summary>
    Public Function Get_ALL_Fn(ByVal Find_Directory As String, ByVal File_Find_str As String) As FileInfo()
        If Directory.Exists(Find_Directory) = False Then Directory.CreateDirectory(Find_Directory)
        Dim DirInfoArry As System.IO.DirectoryInfo
        DirInfoArry = New System.IO.DirectoryInfo(Find_Directory)
        Return DirInfoArry.GetFiles(File_Find_str) '获取目录下所有文件信息
    End Function
    ''' <summary>
    ''' Same folder handling as Get_ALL_Fn, but returns the matching subfolders.
    ''' </summary>
    Public Function Get_ALL_Directory(ByVal Find_Directory As String, ByVal File_Find_str As String) As DirectoryInfo()
        If Directory.Exists(Find_Directory) = False Then Directory.CreateDirectory(Find_Directory)
        Dim DirInfoArry As System.IO.DirectoryInfo
        DirInfoArry = New System.IO.DirectoryInfo(Find_Directory)
        Return DirInfoArry.GetDirectories(File_Find_str)
    End Function
#End Region

#Region "测试连接MDB数据库"
    ''' <summary>
    ''' Opens a test connection to the Access file with the shared Mdb_Pass and an empty user name.
    ''' Any exception is shown and turned into False.
    ''' </summary>
    Public Function Test_Link_Mdb(ByVal MdbPathFile As String) As Boolean
        Dim BBB As New WindowsApplication1.OffLineSale.Class_ConnectTest
        Dim RR As Boolean = False
        Try
            RR = BBB.ConnectTest("access", MdbPathFile, "", Mdb_Pass, "", 2)
            Return RR
        Catch ex As Exception
            MessageBox.Show("检测连接服务器失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            BBB = Nothing
        End Try
    End Function
#End Region

#Region "测试连接SQL服务器"
    ''' <summary>
    ''' The server, database name and user name are checked in that order, and the first empty one
    ''' stops with its own message. An empty password is allowed. Finally still runs after each
    ''' early Return.
    ''' </summary>
    Public Function Test_Link_SQL(ByVal ServerName As String, ByVal SqlDBname As String, ByVal SqlUsername As String, ByVal SqlPassword As String) As Boolean
        Dim BBB As New WindowsApplication1.OffLineSale.Class_ConnectTest
        Dim RR As Boolean = False
        Try
            If ServerName = "" Then
                MessageBox.Show("服务器地址没有填写！", "失败", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            If SqlDBname = "" Then
                MessageBox.Show("数据库名称没有填写！", "失败", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            If SqlUsername = "" Then
                MessageBox.Show("登录用户名没有填写！", "失败", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            Return BBB.ConnectTest("sqlserveroledb", SqlDBname, SqlUsername, SqlPassword, ServerName, 2)
        Catch ex As Exception
            MessageBox.Show("检测连接服务器失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            BBB = Nothing
        End Try

    End Function
#End Region


#Region "获取可用输出目录"
    ''' <summary>
    ''' Falls back to the program's startup folder whenever the default folder can't be written to
    ''' or created.
    ''' </summary>
    Public Function Get_Output_Path() As String
        '优先使用默认目录
        If Directory.Exists(LOC_Str_default_File_Path) Then
            '测试往该目录存文件
            Try
                ' The write test creates and removes a subfolder. If test_write already exists and
                ' holds files, the Delete throws and the startup folder is returned instead.
                Directory.CreateDirectory(LOC_Str_default_File_Path & "\test_write")
                Directory.Delete(LOC_Str_default_File_Path & "\test_write")
                Return LOC_Str_default_File_Path
            Catch ex As Exception
                Return Application.StartupPath
            End Try
        Else
            '尝试建立
            Try
                Directory.CreateDirectory(LOC_Str_default_File_Path)
                Return LOC_Str_default_File_Path
            Catch ex As Exception
                Return Application.StartupPath
            End Try
        End If

    End Function
#End Region

#Region "打开XL文件"
    Public Sub Open_File_Xls(ByVal FN As String)
        Try
            ' Passing a file path opens it with the program the system associates with its
            ' extension. Failures are shown, not thrown.
            Call Process.Start(FN)
        Catch ex As Exception
            MessageBox.Show("打开文件:" & FN & " 失败！" & vbCrLf & ex.Message)
        End Try
    End Sub
#End Region

#Region "复制表到外部mdb文件"
    ''' <summary>
    ''' Exports the rows of Strsql, run on CNmain, into TableName in the Access file FN. Every
    ''' column of the file's table must exist in the main table, while extra main-table columns are
    ''' ignored.
    ''' </summary>
    Public Function Table_Copy_To_MdbFN(ByVal CurDB As MyDB, ByVal FN As String, ByVal Strsql As String, ByVal TableName As String) As Boolean
        Dim CN_Dst As New MyDB
        Dim DstP_Field() As String = Nothing
        Dim SouP_Field() As String = Nothing
        Dim mRs As OleDbDataReader = Nothing
        Try
            CN_Dst.OpenDb("access", FN, "admin", Mdb_Pass, "")
            DstP_Field = Get_MdbFN_ALL_Fields_Name(CN_Dst, TableName)
            SouP_Field = Get_CNmain_ALL_Fields_Name(TableName)

            ' If either column list came back as Nothing, the comparison throws, and the Catch
            ' below reports the failure.
            If Compare_Arr_Samp(DstP_Field, SouP_Field) = False Then
                MessageBox.Show("表:" & TableName & " 不相同，请检查数据库是否是相同版本的软件生成的！")
                Return False
            End If

            If Not IsNothing(mRs) Then mRs.Close()
            ' The query's result must contain every destination column, or GetOrdinal throws on
            ' the first row.
            CNmain.RunSql(Strsql, mRs)

            While mRs.Read
                ' Strsql is reused for each row's insert text, since the query has already run.
                Strsql = "insert into " & TableName & "("
                For I As Integer = 0 To DstP_Field.GetUpperBound(0)
                    Strsql &= DstP_Field(i) & ","
                Next
                Strsql = Strsql.TrimEnd(",")
                Strsql &= ") values ("
                For I As Integer = 0 To DstP_Field.GetUpperBound(0)

                    ' Integer, Decimal and Boolean values go in unquoted, and a Boolean becomes
                    ' the text True or False. Dates are formatted between the ### markers. Every
                    ' other type, including Long and Double, is quoted with single quotes doubled,
                    ' so O'Neil becomes 'O''Neil'.
                    Select Case mRs.GetFieldType(mRs.GetOrdinal(DstP_Field(i)))
                        Case GetType(Integer), GetType(Decimal), GetType(Boolean)
                            Strsql &= " " & If(IsDBNull(mRs(DstP_Field(i))), "null", mRs(DstP_Field(i))) & " ,"
                        Case GetType(Date)
                            If IsDBNull(mRs(DstP_Field(i))) Then Strsql &= " null ," Else Strsql &= "###" & CDate(mRs(DstP_Field(i))).ToString(OC_format_DateTime) & "###,"
                        Case Else
                            Strsql &= "'" & mRs(DstP_Field(i)).ToString.Replace("'", "''") & "',"
                    End Select

                Next

                Strsql = Strsql.TrimEnd(",")
                Strsql &= " ) "
                ' Each row is inserted on its own with no transaction, so a failure part way
                ' leaves the earlier rows in the file.
                CN_Dst.RunSql(Strsql)

            End While

            Return True

        Catch ex As Exception
            MessageBox.Show(" 【" & TableName & "】 复制数据失败!" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(mRs) Then mRs.Close()
            CN_Dst.Close()
        End Try

    End Function
#End Region

#Region "导入mdb数据库  表数据"
    ''' <summary>
    ''' Imports every row of TableName from the Access file FN into the main database. The check
    ''' runs the other way from the export: every main-table column must exist in the file.
    ''' </summary>
    Private Function Table_Copy_From_MdbFN(ByVal FN As String, ByVal TableName As String, ByVal Del_Owner_ALL_Rec_Flag As Boolean) As Boolean
        Dim CN_Dst As New MyDB
        Dim DstP_Field() As String = Nothing
        Dim SouP_Field() As String = Nothing
        Dim InsertSql As String = ""
        Dim mRs As OleDbDataReader = Nothing

        Try
            CN_Dst.OpenDb("access", FN, "admin", Mdb_Pass, "")
            DstP_Field = Get_MdbFN_ALL_Fields_Name(CN_Dst, TableName)
            SouP_Field = Get_CNmain_ALL_Fields_Name(TableName)

            If Compare_Arr_Samp(SouP_Field, DstP_Field) = False Then
                MessageBox.Show("表:" & TableName & " 不相同，请检查数据库是否是相同版本的软件生成的！")
                Return False
            End If

            If Not IsNothing(mRs) Then mRs.Close()
            CN_Dst.RunSql("select * from " & TableName, mRs)

            ' Rows are deleted only after the file is opened and compared. A later failure leaves
            ' the main table without them.
            If Del_Owner_ALL_Rec_Flag = True Then CNmain.RunSql(" delete * from " & TableName) '删除全部记录

            ' Rows are written one by one, so a failure here leaves the rows already inserted in
            ' the main table.
            While mRs.Read
                InsertSql = "insert into " & TableName & "("
                For I As Integer = 0 To SouP_Field.GetUpperBound(0)
                    InsertSql &= SouP_Field(i) & ","
                Next
                InsertSql = InsertSql.TrimEnd(",")
                InsertSql &= ") values ("
                For I As Integer = 0 To SouP_Field.GetUpperBound(0)

                    Select Case mRs.GetFieldType(mRs.GetOrdinal(SouP_Field(i)))
                        Case GetType(Integer), GetType(Decimal), GetType(Boolean)
                            InsertSql &= " " & If(IsDBNull(mRs(SouP_Field(i))), "null", mRs(SouP_Field(i))) & " ,"
                        Case GetType(Date)
                            If IsDBNull(mRs(SouP_Field(i))) Then InsertSql &= " null ," Else InsertSql &= "###" & CDate(mRs(SouP_Field(i))).ToString(OC_format_DateTime) & "###,"
                        Case Else
                            InsertSql &= "'" & mRs(SouP_Field(i)).ToString.Replace("'", "''") & "',"
                    End Select

                Next
                InsertSql = InsertSql.TrimEnd(",")
                InsertSql &= " ) "

                ' Inserts go to CNmain without a transaction.
                CNmain.RunSql(InsertSql)

            End While

            Return True

        Catch ex As Exception
            MessageBox.Show(" 【" & TableName & "】 复制数据失败!" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(mRs) Then mRs.Close()
            CN_Dst.Close()
        End Try

    End Function
#End Region

#Region "获取指定数据库的全部字段名称"
    ''' <summary>
    ''' The top 1 query is used only for its schema, so DataTable.Load still gives the columns when
    ''' the table is empty. Any exception, or a table whose only column is id, returns Nothing.
    ''' </summary>
    Private Function Get_MdbFN_ALL_Fields_Name(ByVal Sou_MDb_CN As MyDB, ByVal TableName As String) As String()
        Dim P_Field() As String = Nothing
        Dim mRs As OleDbDataReader = Nothing
        Dim dd As New DataTable
        Try
            Sou_MDb_CN.RunSql("select top 1 * from " & TableName, mRs)
            dd.Load(mRs)
            Dim EndS As String = ""
            Dim GGG As Integer = -1
            For i = 0 To dd.Columns.Count - 1
                Select Case dd.Columns(i).ColumnName.ToUpper
                    ' The id check ignores case, so ID and Id are skipped as well.
                    Case "id".ToUpper '屏蔽自动编号和部分列
                        Continue For
                    Case Else
                        GGG += 1
                        ReDim Preserve P_Field(GGG)
                        P_Field(GGG) = dd.Columns(i).ColumnName
                End Select
            Next

            Return P_Field
        Catch ex As Exception
            Return Nothing
        Finally
            If IsNothing(mRs) = False Then mRs.Close()
        End Try
    End Function
#End Region

#Region "获取主数据库指定表的全部字段名称"

    ''' <summary>
    ''' Same column listing as Get_MdbFN_ALL_Fields_Name, run against CNmain.
    ''' </summary>
    Private Function Get_CNmain_ALL_Fields_Name(ByVal TableName As String) As String()
        Dim P_Field() As String = Nothing
        Dim mRs As OleDbDataReader = Nothing
        Dim dd As New DataTable
        Try
            CNmain.RunSql("select top 1 * from " & TableName, mRs)
            dd.Load(mRs)
            Dim EndS As String = ""
            Dim GGG As Integer = -1
            For i = 0 To dd.Columns.Count - 1
                Select Case dd.Columns(i).ColumnName.ToUpper
                    Case "id".ToUpper '屏蔽自动编号和部分列
                        Continue For
                    Case Else
                        GGG += 1
                        ReDim Preserve P_Field(GGG)
                        P_Field(GGG) = dd.Columns(i).ColumnName
                End Select
            Next

            Return P_Field
        Catch ex As Exception
            Return Nothing
        Finally
            If IsNothing(mRs) = False Then mRs.Close()
        End Try
    End Function
#End Region

#Region "比较数组是否相同"

    ''' <summary>
    ''' Returns True when every name in Sou_Arr appears somewhere in Dsg_Arr, ignoring order and any
    ''' extra names in Dsg_Arr. For example, {a, b} against {B, a, c} is True, because Option
    ''' Compare Text ignores case. A Nothing argument makes GetUpperBound throw.
    ''' </summary>
    Private Function Compare_Arr_Samp(ByVal Sou_Arr() As String, ByVal Dsg_Arr() As String) As Boolean
        For I As Integer = 0 To Sou_Arr.GetUpperBound(0)
            Dim JL As Boolean = False
            For j As Integer = 0 To Dsg_Arr.GetUpperBound(0)
                If Sou_Arr(i) = Dsg_Arr(j) Then
                    JL = True
                    Exit For
                End If
            Next
            If JL = False Then Return False
        Next
        Return True
    End Function
#End Region


End Module
End Namespace
