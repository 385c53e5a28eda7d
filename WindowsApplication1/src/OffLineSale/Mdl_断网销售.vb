' Runs the till's offline-sale mode, in which the program works against a local Access database in
' the startup folder and later reconciles it with the main database named in the company settings.
' At start-up, Soft_Start may call Down_Info. Down_Info first pushes local changes up through
' Upload_Data, then checks the server, marks a download as in progress, refreshes dictionary
' tables from the server, empties the local transaction tables and resets local counters to zero.
' While offline, sales pile up as local rows and counter deltas. Upload_Data adds them to the
' server inside one transaction per database, then deletes or zeroes the local copies. Option
' Compare Text makes the = and Select Case string tests case-insensitive, so a DbType of "Access"
' still matches "access".
Option Compare Text
Imports System.Data.OleDb
Imports System.IO
Imports System.Management
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyDJBH
Imports WindowsApplication1.MyRunTimes
Namespace OffLineSale
Module Mdl_断网销售
    Public LOC_Int_OffLineSale_Use As Integer = 0 ' 识别是否允许断网销售的标志,1标示电脑允许断网销售,0表示电脑不允许断网销售
    Public LOC_Int_OffLineSale_Must As Integer = 1 ' 识别从主机上先断网1,0表示不用从主机断网上检测直接断网
    Public LOC_Int_OffLineSale_Down_Mode As Integer = 1 '1、开启软件时下载，2：每天第一次开启软件时下载，0 表示不允许下载资料，只能上传
    ''' <summary>
    ''' Minutes subtracted from the current time by Upload_Data in interval mode 1: with 30, an
    ''' upload at 14:00 sends only records dated up to 13:30.
    ''' </summary>
    Public LOC_Int_OffLineSale_Upload_Mode_Sleep_Time As Integer = 30
    ''' <summary>
    ''' In-memory copy of the last download date, refreshed by Set_OffLineSale_Down_Date in the same
    ''' yyyy-MM-dd form; it starts as OC_Min_Date.
    ''' </summary>
    Public LOC_Str_Offline_Down_Date As String = OC_Min_Date.ToString("yyyy-MM-dd")
    Public LOC_Int_OffLineSale_Upload_Mode_ExitSystem As Integer '2:退出软件时上传，1 表示退出后上传，0表示不上传
    Public LOC_Int_OffLineSale_Upload_Mode_Sleep As Integer '2:时间间隔上传，1 表示时间段时间上传，0表示不上传
    Public Cur_OffLine_State_Flag As Boolean = False '记录是否已打开断网模式
    ''' <summary>
    ''' Set on entry to Upload_Data and Down_Info and cleared in their Finally blocks; both return
    ''' False at once while it is True, so a second transfer can't start while one runs.
    ''' </summary>
    Public Cur_OfflineSale_UploadingOR_Downing_Flag As Boolean = False '是否在上传主机或在下载主机资料中
    ''' <summary>
    ''' Together with Cur_OffLine_State_Flag, lets Soft_Start attempt a start-up download; 1 is the
    ''' value that enables it.
    ''' </summary>
    Public LOC_Int_OffLineSale_Down_LinkState As Integer = 1
    ''' <summary>
    ''' Shared scratch buffer that most methods replace with a new StringBuilder before building
    ''' their SQL; it is declared without a type, so it can also hold a plain String.
    ''' </summary>
    Public SqlStr = New System.Text.StringBuilder
    ''' <summary>
    ''' Start-up entry. It acts only when offline sale is allowed and either offline mode is already
    ''' on or start-up downloads are enabled. In that case it probes the server and, if it is
    ''' reachable and Check_Down_Flag agrees, runs a download that doesn't prompt about connection
    ''' failures. If offline mode is on afterwards, it is re-applied so data access goes to local
    ''' Access; otherwise the mode flag is cleared.
    ''' </summary>
    Public Sub Soft_Start()
        '软件启动时断网检测
        If ((LOC_Int_OffLineSale_Use = 1 And (Cur_OffLine_State_Flag Or (LOC_Int_OffLineSale_Down_LinkState = 1)))) Then
            If Check_Link_Dbsys_Server() = True Then '检测连接到服务器，如果正常，就下载：下载会上传本机数据
                If Check_Down_Flag() = True Then
                    Down_Info(False, False)
                End If
            End If
            ' Tested after the download, because Down_Info may change settings or end the process
            ' before reaching here.
            If Cur_OffLine_State_Flag = True Then
                Set_OffLine_Info(True)
            End If
        Else
            Set_OffLine_Info(False)
        End If
    End Sub
    '检查是否使用了断网销售
    Public Function CHeck_Use_OfflineSale_Flag() As Boolean
        ' Decides whether offline mode is used. It is refused for an Access main database in the
        ' program folder, and when LOC_Int_OffLineSale_Use is 0 or LOA_Int_qcjz_flag is 1. It is
        ' forced when LOC_Int_OffLineSale_Must is 1. Otherwise it is chosen only when the server
        ' can't be reached.
        Dim MainDbType = "", MainDbPath = ""
        MainDbType = Read_gsxx_simp_para("DbType") : MainDbPath = Read_gsxx_simp_para("数据库路径")
        ' An Access main database in the startup folder is the same file offline mode would use
        ' locally, so offline mode can't be separated from it.
        If Check_DbType_DbPath_Samp(MainDbType, MainDbPath) = True Then
            Return False
        Else
            If LOC_Int_OffLineSale_Use = 0 Or LOA_Int_qcjz_flag = 1 Then
                Return False
            Else   '控制断网销售的参数开通
                If LOC_Int_OffLineSale_Must = 1 Then '强制必须使用断网销售功能
                    Return True
                Else
                    '默认断网销售功能，软件启动后先检测服务器，
                    '如果服务器正常，软件就继续是不启用断网；
                    '如果服务器不正常，那么就启用断网的模式操作
                    If Check_Link_Dbsys_Server() = True Then
                        Return False '能用主服务器
                    Else
                        Return True
                    End If
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns True only for an Access main database whose folder equals the program folder. Both
    ''' paths are upper-cased and stripped of spaces and of leading and trailing backslashes before
    ''' comparing, so "C:\Pos\" and "c:\pos" count as the same folder. Any other DbType returns
    ''' False.
    ''' </summary>
    Public Function Check_DbType_DbPath_Samp(ByVal MainDbType As String, ByVal MainDbPath As String) As Boolean
        If MainDbType = "access" Then '断网模式不可以在数据库与软件在同一个路径下的模式使用
            If MainDbPath.ToUpper.Trim.Trim("\") = Application.StartupPath.ToUpper.Trim.Trim("\") Then
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' True switches the session to offline by pointing the global database type and path at the
    ''' local Access file in the startup folder. False only clears the flag; the type and path are
    ''' not changed here.
    ''' </summary>
    Public Sub Set_OffLine_Info(ByVal TrueFlase As Boolean)
        If TrueFlase = True Then
            Cur_OffLine_State_Flag = True
            LOC_Str_DbType = "access" ''断网模式下，所有数据操作都用access
            LOC_Str_dbpath = Application.StartupPath ''断网模式下，所有数据操作都用access
        Else
            Cur_OffLine_State_Flag = False
        End If
    End Sub
    Public Sub Soft_Exit()
        ' Upload happens only when offline mode is active and the exit upload mode is non-zero.
        ' The call uses no date filter and no connection prompt, so an unreachable server is not
        ' reported on exit.
        If Cur_OffLine_State_Flag = False Then Exit Sub '不是断网模式下，不上传记录
        If LOC_Int_OffLineSale_Upload_Mode_ExitSystem = 0 Then Exit Sub '不在退出时上传断网的单据
        '上传本机产生的单据到主机
        Upload_Data(False, False)
    End Sub
    '断网模式下，先检查单据编号定义的零售单单号规则，必须是以机器编号编的单据号
    Public Function Check_Djbh_Have_Jqbh() As Boolean
        ' Reads the local retail-sale numbering rule. Returns True when its 中间 part mentions 机器编号,
        ' and also when no 零售单 rule exists. Returns False when the rule lacks the machine code or
        ' the read throws.
        Dim LocalDR As OleDbDataReader = Nothing
        Try
            If Not IsNothing(LocalDR) Then LocalDR.Close()
            SqlStr = New System.Text.StringBuilder
            CNmain.RunSql("select 单据类型,前缀,中间,流水号位数,当前流水号 from [单据编号定义] where 单据类型='零售单'", LocalDR)
            If LocalDR.HasRows = True Then
                LocalDR.Read()
                If LocalDR("中间").ToString.IndexOf("机器编号") >= 0 Then
                    Return True
                Else
                    Return False
                End If
            Else
                '没有零售单的定义，就控制不能断网销售
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show("读取零售单的单据编号定义信息失败！" + vbCrLf + ex.Message)
            Return False
        Finally
            If Not IsNothing(LocalDR) Then LocalDR.Close()
        End Try
    End Function
    '断网模式下修改员工密码时，也把主机中的密码同时修改
    Public Function Chg_Server_Yg_Pass(ByVal Yggh As String, ByVal NewPass As String) As Boolean
        ' Online, the caller's own update already reaches the server, so True lets it continue.
        ' Offline, the password must also be written to the server copy of 员工信息; an unreachable
        ' server gives a message and False.
        If Cur_OffLine_State_Flag = False Then Return True '不是断网模式继续执行
        Dim Chg_Server_Flag = False
        Chg_Server_Flag = Check_Link_Dbsys_Server()
        If Chg_Server_Flag = False Then
            MessageBox.Show("不能连接到主机，操作失败！")
            Return False
        Else '支持断网销售
            Dim MainDb = New MyDB
            Try
                MainDb = Open_Dbsys_Connect()
                If IsNothing(MainDb) Then Return False
                SqlStr = New System.Text.StringBuilder
                ' Single quotes in the password and 工号 are doubled so they stay inside the SQL
                ' string literals; ab'c becomes ab''c.
                SqlStr.Append("update [员工信息] set [密码]='").Append(Replace(NewPass, "'", "''")).Append("'")
                SqlStr.Append(" where [工号]='").Append(Replace(Yggh, "'", "''")).Append("'")
                MainDb.RunSql(SqlStr.ToString)
                Return True
            Catch ex As Exception
                MessageBox.Show("修改服务器上的员工密码失败！" + vbCrLf + ex.Message)
                Return False
            Finally
                ' Finally runs even after the Return statements, so the server connection is
                ' closed on every path past Open_Dbsys_Connect.
                If Not IsNothing(MainDb) Then MainDb.Close()
            End Try
        End If
        Return True
    End Function
    '置下载状态失败！
    Private Function Down_State_Set(ByRef LocalDb As MyDB, ByVal DownState_Flag As Boolean) As Boolean
        ' Keeps 断网下载状态 as a single row: each call deletes all rows, then inserts one with 下载状态 1
        ' (complete) or 0 (in progress) and the current time. Down_Info writes 0 before copying
        ' tables and 1 only after everything succeeded, so an interrupted download leaves 0
        ' behind.
        Try
            LocalDb.RunSql("delete * from 断网下载状态")
            ' IIf turns the flag into 1 or 0 for the 下载状态 column; the time is written as text in
            ' OC_format_DateTime.
            LocalDb.RunSql("insert into 断网下载状态 (下载状态,下载时间) values (" & IIf(DownState_Flag, 1, 0) & ",'" & Now.ToString(OC_format_DateTime) & "')")
            Return True
        Catch ex As Exception
            MessageBox.Show("置下载状态失败！" + vbCrLf + ex.Message)
            Return False
        End Try
    End Function
    '检查在之前断网销售时是否有没有完全下载成功
    Public Function Down_State_check(ByRef LocalDb As MyDB) As Boolean
        ' Offline only. Keeps asking until Down_State_Read reports a finished download: each Yes
        ' runs a download with connection prompts, and a No returns False. A download that keeps
        ' failing keeps the loop going until the user answers No.
        If Cur_OffLine_State_Flag = False Then Return True '不是断网模式暂时不检查
        '检测本机是否下载完成，如果没有下载完全，不能启用断网操作，需要先下载完前面的
        While (Down_State_Read(LocalDb) = False)
            If MessageBox.Show("检测到软件在上一次从服务器下载资料没有成功，需要重新下载完成才可以继续使用软件，您现在要开始下载吗？", "下载提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                Return False
            Else
                Down_Info(True, False)
            End If
        End While
        Return True
    End Function
    Private Function Down_State_Read(ByRef LocalDb As MyDB) As Boolean
        ' Online mode returns True without reading. When the table holds no row, this counts as a
        ' completed download: a 1 row is written and True returned. Otherwise the first row's 下载状态
        ' decides, with 0 meaning False; any error also gives False.
        If Cur_OffLine_State_Flag = False Then Return True
        Dim LocalDR As OleDbDataReader = Nothing
        Try
            If LocalDb.DB_Table_Check_exist("断网下载状态") = False Then DbUpdate_Main(LOC_Str_DbType, LocalDb) '如果老版本刚刚升级过程，就要先建立这个表
            LocalDb.RunSql("select * from 断网下载状态 ", LocalDR)
            If LocalDR.HasRows = False Then
                If Down_State_Set(LocalDb, True) = False Then Return False
                Return True
            Else
                LocalDR.Read()
                '下载状态:0表示开始下载，还没有下载完成；1，表示下载完成
                Return IIf(OC_DbFiledVal_Ret_IntegetVal(LocalDR("下载状态")) = 0, False, True)
            End If
        Catch ex As Exception
            MessageBox.Show("读下载状态失败！" + vbCrLf + ex.Message)
            Return False
        End Try
    End Function
    '检查在断网销售后生成的出入金记录零售记录,库存动态表的数据是否已经上传到主机了,没有上传是不允许下载主机数据的
    '一、出入金记录、零售总表+零售明细表、库存动态表没有上传到服务器上，变得不同步，这个时候客户备份数据库，更新资料，所以，任何时间要更新资料前，都必须检查这三个表是否是空的
    Private Function Check_Local_Db_Have_DataRec(ByVal LocalDB As MyDB) As Boolean
        ' Down_Info deletes these four tables during a download, so any row still in them would be
        ' lost. Each table is counted in turn, and the method returns False at the first non-empty
        ' one, naming it in the message.
        Dim TableName() As String = {"出入金记录", "零售总表", "零售明细表", "库存动态表"}
        Dim LocalDR As OleDbDataReader = Nothing
        Dim RecNum = ""
        Try
            For I = 0 To TableName.GetUpperBound(0)
                ' The reader from the previous table must be closed before RunSql reuses the
                ' variable; the Finally closes the last one.
                If Not IsNothing(LocalDR) Then LocalDR.Close()
                RecNum = "select count(*) as recnum from " + TableName(I)
                LocalDB.RunSql(RecNum, LocalDR) : LocalDR.Read()
                If OC_DbFiledVal_Ret_IntegetVal(LocalDR("recnum")) > 0 Then
                    MessageBox.Show("本机的数据库里还有未上传的记录【" + TableName(I) + "】，请先把单据记录上传到主机！")
                    Return False
                End If
            Next
            Return True
        Catch ex As Exception
            MessageBox.Show("检查本机的未上传记录失败！" + vbCrLf + ex.Message)
            Return False
        Finally
            If Not IsNothing(LocalDR) Then LocalDR.Close()
        End Try
    End Function
    ''' <summary>
    ''' Full refresh of the local database from the server, in a fixed order. Pending local records
    ''' go up first. Then the server numbering rule and machine code are checked and the state row
    ''' is set to 0. Tables are then copied or cleared and counters reset, and the next retail
    ''' number is taken from the server. Only then is the state row set to 1.
    ''' No_Link_Server_Prompt_FLag controls whether an unreachable server is reported;
    ''' Re_Sys_Para_Flag reloads system settings afterwards. Paths that jump to EndLine terminate
    ''' the whole application.
    ''' </summary>
    Public Function Down_Info(ByVal No_Link_Server_Prompt_FLag As Boolean, Optional ByVal Re_Sys_Para_Flag As Boolean = False) As Boolean
        If Cur_OfflineSale_UploadingOR_Downing_Flag = True Then Return False
        ' Upload_Data also returns False when the server can't be reached or an upload step fails,
        ' so each of those stops the download before anything local is deleted.
        If Upload_Data(False, No_Link_Server_Prompt_FLag) = False Then Return False
        Dim Chk_Flag = False
        Chk_Flag = Check_Link_Dbsys_Server()
        If Chk_Flag = False Then
            If No_Link_Server_Prompt_FLag = True Then MessageBox.Show("不能连接到主机，操作失败！")
            Return True
        End If
        ' The lock is taken only after the connection test; the Finally below always releases it.
        Cur_OfflineSale_UploadingOR_Downing_Flag = True
        Dim MainDb = New MyDB : Dim LocalDb As New MyDB
        Dim FofflineSale_down = New frmofflinesale_down
        ' The progress form is shown before the Try, so the Finally can close it on every exit.
        FofflineSale_down.Show()
        Try
            MainDb = Open_Dbsys_Connect()
            If IsNothing(MainDb) Then Return False
            ' A failing check offers to switch the program back to online mode, then ends the
            ' program through EndLine whatever the answer.
            If Check_Server_Lsd_Djbh_Rules(MainDb) = False Then '检查主机上的零售单的单据编号定义是否符合规则
                Set_Cancel_OfflineSale_Mode()
                GoTo EndLine
            End If
            If Check_LocalJqbh_Exist_Server(OC_Curr_jqbh, MainDb) = False Then '其他机器也使用这个编号，机器编号冲突了，不支持断网
                Set_Cancel_OfflineSale_Mode()
                GoTo EndLine
            End If
            ' The local copy always lives in the startup folder under Main_Mdb_Filename,
            ' independent of LOC_Str_dbpath.
            LocalDb.OpenDb("access", Application.StartupPath + "\" + Main_Mdb_Filename, "", Mdb_Pass, "")
            ' Returns False with the local tables untouched if any offline record is still waiting
            ' for upload.
            If Check_Local_Db_Have_DataRec(LocalDb) = False Then Return False
            If Down_State_Set(LocalDb, False) = False Then '置下载状态（为正在下载状态），只有下载完全，下载状态才会为有效完成状态
                Set_Cancel_OfflineSale_Mode()
                GoTo EndLine
            End If
            Dim m_copy_flag As Boolean
            Dim table_Num = -1
            Dim TableName() As String
            Dim TableName_Status() As Boolean
            '一、字典表=======================
            '断网模式下能用的字典表
            table_Num += 1
            ReDim Preserve TableName(table_Num)
            TableName(table_Num) = "sp会员折扣" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = True
            table_Num += 1 : ReDim Preserve TableName(table_Num) : TableName(table_Num) = "spyscmb" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = True
            table_Num += 1 : ReDim Preserve TableName(table_Num) : TableName(table_Num) = "spyscmzjm" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = True
            table_Num += 1 : ReDim Preserve TableName(table_Num) : TableName(table_Num) = "仓库信息" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = True
            table_Num += 1 : ReDim Preserve TableName(table_Num) : TableName(table_Num) = "分店价格表" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = True
            ' Status False means the table is not copied from the server: its local rows are
            ' deleted instead. These are the tables that hold records this machine creates while
            ' offline.
            table_Num += 1 : ReDim Preserve TableName(table_Num) : TableName(table_Num) = "出入金记录" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = False
            table_Num += 1 : ReDim Preserve TableName(table_Num) : TableName(table_Num) = "会员类别" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = True
            table_Num += 1 : ReDim Preserve TableName(table_Num) : TableName(table_Num) = "会员限购商品" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = True
            table_Num += 1 : ReDim Preserve TableName(table_Num) : TableName(table_Num) = "会员信息" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = True
            table_Num += 1 : ReDim Preserve TableName(table_Num) : TableName(table_Num) = "结算方式" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = True
            table_Num += 1 : ReDim Preserve TableName(table_Num) : TableName(table_Num) = "类别" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = True
            table_Num += 1 : ReDim Preserve TableName(table_Num) : TableName(table_Num) = "类别积分设置表" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = True
            table_Num += 1 : ReDim Preserve TableName(table_Num) : TableName(table_Num) = "零售活动" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = True
            table_Num += 1 : ReDim Preserve TableName(table_Num) : TableName(table_Num) = "零售活动_捆绑销售" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = True
            table_Num += 1 : ReDim Preserve TableName(table_Num) : TableName(table_Num) = "门店信息" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = True
            table_Num += 1 : ReDim Preserve TableName(table_Num) : TableName(table_Num) = "默认机器信息" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = True
            table_Num += 1 : ReDim Preserve TableName(table_Num) : TableName(table_Num) = "商品促销单明细表" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = True
            table_Num += 1 : ReDim Preserve TableName(table_Num) : TableName(table_Num) = "商品促销单总表" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = True
            table_Num += 1 : ReDim Preserve TableName(table_Num) : TableName(table_Num) = "新商品图片" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = True
            table_Num += 1 : ReDim Preserve TableName(table_Num) : TableName(table_Num) = "新商品信息" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = True
            table_Num += 1 : ReDim Preserve TableName(table_Num) : TableName(table_Num) = "新系统设置" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = True
            table_Num += 1 : ReDim Preserve TableName(table_Num) : TableName(table_Num) = "员工信息" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = True
            table_Num += 1 : ReDim Preserve TableName(table_Num) : TableName(table_Num) = "员工用户组" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = True
            '二、业务表：出入金记录\零售记录\库存
            table_Num += 1 : ReDim Preserve TableName(table_Num) : TableName(table_Num) = "会员积分表" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = False
            table_Num += 1 : ReDim Preserve TableName(table_Num) : TableName(table_Num) = "库存动态表" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = False
            table_Num += 1 : ReDim Preserve TableName(table_Num) : TableName(table_Num) = "零售明细表" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = False
            table_Num += 1 : ReDim Preserve TableName(table_Num) : TableName(table_Num) = "零售总表" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = False
            '三.单据编号定义必须同时更新
            table_Num += 1 : ReDim Preserve TableName(table_Num) : TableName(table_Num) = "单据编号定义" : ReDim Preserve TableName_Status(table_Num) : TableName_Status(table_Num) = True

            ' Registers one progress row per table before copying, so each TableCopy call can
            ' address its row with the same index I.
            For I = 0 To table_Num
                FofflineSale_down.Add_Row(TableName(I), 0)
            Next
            Dim Cur_Lsd_Lsh = Get_LsDj_Cur_Lsh(LocalDb) '取本机的最大流水号


            For I = 0 To table_Num
                FofflineSale_down.Refresh()
                If TableName_Status(I) = True Then
                    ' TableCopy deletes the local table and refills it from the server; its result
                    ' is checked after the Select Case below.
                    m_copy_flag = TableCopy(MainDb, LocalDb, TableName(I), I, FofflineSale_down)
                Else
                    LocalDb.RunSql("delete * from " + TableName(I))
                End If

                ' Counters the server already holds are reset locally, so offline sales count up
                ' from zero and upload can add them as deltas. For a promotion with 合计数量 100 and
                ' 合计已销售数量 30, the local row becomes 70 and 0. After 5 offline sales, upload adds 5
                ' to the server's 30. 会员信息 likewise lowers 允许消费次数 by 消费次数 before zeroing it, and
                ' 结算方式 amounts start at 0.
                Select Case TableName(I)
                    Case "结算方式"
                        LocalDb.RunSql("update  结算方式  set 金额=0")
                    Case "商品促销单总表"
                        ' The subtraction must run before the counter is zeroed; swapping the two
                        ' updates would leave 合计数量 unchanged.
                        LocalDb.RunSql("update 商品促销单总表 set 合计数量=合计数量-合计已销售数量")
                        LocalDb.RunSql("update 商品促销单总表 set 合计已销售数量=0")
                    Case "商品促销单明细表"
                        LocalDb.RunSql("update 商品促销单明细表 set 数量=数量-已销售数量")
                        LocalDb.RunSql("update 商品促销单明细表 set 已销售数量=0")
                    Case "会员信息"
                        LocalDb.RunSql("update 会员信息 set 消费累计金额=0,允许消费次数=允许消费次数-消费次数,返点商品消费累计金额=0,返点商品返点累计金额=0")
                        LocalDb.RunSql("update 会员信息 set 消费次数=0")
                    Case "新商品信息"
                        ' Locally 总销售数量 then counts only offline sales, which Table_Upload_SP
                        ' later adds to the server's total.
                        LocalDb.RunSql("update 新商品信息 set 总销售数量=0")
                    Case ""

                End Select

                ' A failed copy ends the whole program via EndLine, leaving the state row at 0 so
                ' Down_State_check forces a new download next time.
                If m_copy_flag = False Then
                    MessageBox.Show("因为资料没有下载完整，软件不能继续运行！" + vbCrLf + "请先连接到主机，再重新运行软件下载资料！")
                    GoTo EndLine
                End If
            Next

            Application.DoEvents()
            ' DbMain_open and Read_Jqbh_Default_Info re-read program state after the tables were
            ' replaced; the next retail number is then taken from the server's 零售总表.
            DbMain_open()
            Read_Jqbh_Default_Info()
            Dim Server_Last_Lsh = Get_LsDj_Max_Lsh(MainDb) '从主机找最大流水号
            ' Get_LsDj_Max_Lsh returns 0 from its error path; its other paths return 1 or the
            ' found serial plus one. On 0 the state row stays at 0.
            If Server_Last_Lsh = 0 Then Return False '从服务器读取零售单号，服务器发生了错误，停止
            Sysrec_Add(Now, OC_Curr_jqbh, "门店:" + OC_Curr_StoreName + ",机器:" + OC_Curr_jqbh + ", 从服务器上更新到的零售单号:" + Server_Last_Lsh.ToString) '记录操作信息
            Application.DoEvents()
            '把默认值设置为非0，从服务器读取到的零售单号
            LocalDb.RunSql("update 单据编号定义 set 当前流水号=" & Server_Last_Lsh & " where 单据类型='" & YwDj_Type.Lsd & "'")
            Cur_OfflineSale_UploadingOR_Downing_Flag = False '没有在下载资料了
            ' Records today's date, which Check_Down_Flag uses in download mode 2 to skip further
            ' downloads on the same day.
            Set_OffLineSale_Down_Date()
            If Re_Sys_Para_Flag = True Then
                Read_sysinfo()
                System_Init_Val()
            End If
            If Down_State_Set(LocalDb, True) = False Then '置下载状态（为下载完成状态），只有下载完全，下载状态才会为有效完成状态
                Set_Cancel_OfflineSale_Mode()
                GoTo EndLine
            End If
            Return True
        Catch ex As Exception
            Cur_OfflineSale_UploadingOR_Downing_Flag = False
            MessageBox.Show("复制失败！" + vbCrLf + ex.Message)
            Return False
        Finally
            ' Cleanup for every path leaving the Try, including the Returns and the GoTo to
            ' EndLine: the form and both connections are closed and the transfer lock released.
            If FofflineSale_down.Visible = True Then FofflineSale_down.Close()
            If Not IsNothing(MainDb) Then MainDb.Close()
            If Not IsNothing(LocalDb) Then LocalDb.Close()
            Cur_OfflineSale_UploadingOR_Downing_Flag = False
        End Try
EndLine:
        ' Reached only through GoTo. It clears Close_Window_Prompt_Flag, then End stops the whole
        ' process, so the caller never gets a return value on this path.
        Close_Window_Prompt_Flag = False : End
    End Function
    ''' <summary>
    ''' Image-table variant of TableCopy. It clears the local table, then inserts each server row's
    ''' 商品编号 and 图片 bytes through a parameterised command, because a byte array can't be pasted into
    ''' SQL text the way TableCopy does. Only those two columns are copied, and the INSERT target is
    ''' always 新商品图片.
    ''' </summary>
    Private Function TableCopy_image(ByRef SouDB As MyDB, ByRef DsgDb As MyDB, ByVal TableName As String, ByVal CurTableNum As Integer, ByRef FofflineSale_down As frmofflinesale_down) As Boolean
        Dim insertCmd As New OleDbCommand
        Dim LocalDR As OleDbDataReader = Nothing
        Dim Create_Table_Sql = ""
        Dim InsertSql = ""
        Try
            Create_Table_Sql = "delete * from  " + TableName
            DsgDb.RunSql(Create_Table_Sql, LocalDR)
            If Not IsNothing(LocalDR) Then LocalDR.Close()
            '进行插入操作
            Create_Table_Sql = "select count(*) as RecNum from  " + TableName
            SouDB.RunSql(Create_Table_Sql, LocalDR) : LocalDR.Read()
            If LocalDR("RecNum") = 0 Then Return True '等于0就不需要插入了
            FofflineSale_down.Rec_Display_CurRow(CurTableNum) '移动光标
            FofflineSale_down.Rec_Set_TotalRec(CurTableNum, LocalDR("RecNum")) '显示总记录数
            Application.DoEvents()
            If Not IsNothing(LocalDR) Then LocalDR.Close()
            Create_Table_Sql = "select * from  " + TableName
            SouDB.RunSql(Create_Table_Sql, LocalDR)
            Dim readcount = 0
            While (LocalDR.Read())
                FofflineSale_down.Rec_Add_1(CurTableNum)
                readcount += 1
                ' readcount / 20 equals its integer part only on multiples of 20, so the UI is
                ' pumped every 20 rows: 40 / 20 = 2 = Int(2), while 41 gives 2.05.
                If readcount / 20 = Int(readcount / 20) Then Application.DoEvents()
                Dim spbh = ""
                spbh = LocalDR("商品编号")
                Dim img() As Byte = LocalDR("图片")
                Console.WriteLine(spbh)
                insertCmd = New OleDbCommand
                ' The command's Connection is handed to DsgDb.Get_Oledb so the insert runs against
                ' the destination database.
                DsgDb.Get_Oledb(insertCmd.Connection)
                insertCmd.CommandType = CommandType.Text
                insertCmd.CommandText = "INSERT INTO 新商品图片 (商品编号,图片) VALUES (@spbh,@img)"
                ' OleDb binds parameters by position, not by name, so they must be added in the
                ' same order as the placeholders in the INSERT.
                insertCmd.Parameters.Add(("@spbh"), OleDbType.VarChar).Value = spbh
                insertCmd.Parameters.Add(("@img"), OleDbType.Binary).Value = img
                insertCmd.ExecuteNonQuery() : insertCmd = Nothing
            End While
            Application.DoEvents()
            Return True
        Catch ex As Exception
            MessageBox.Show("从服务器下载数据失败！" + vbCrLf + "表名:" + TableName + vbCrLf + ex.Message)
            Return False
        Finally
            If Not IsNothing(LocalDR) Then LocalDR.Close()
            insertCmd = Nothing
        End Try

    End Function
    ''' <summary>
    ''' Generic server-to-local table copy used by Down_Info. It empties the destination table,
    ''' counts the source rows, and returns True at once when there are none. Otherwise it reads
    ''' every source row and builds one literal INSERT per row from the reader's own column list.
    ''' The column named ID, in any case, is left out, so the destination assigns its own value.
    ''' Progress goes to form row CurTableNum.
    ''' </summary>
    Private Function TableCopy(ByRef SouDB As MyDB, ByRef DsgDb As MyDB, ByVal TableName As String, ByVal CurTableNum As Integer, ByRef FofflineSale_down As frmofflinesale_down) As Boolean
        '包括图片
        If TableName = "新商品图片" Then
            ' 新商品图片 holds binary data, which the text-built inserts below can't carry.
            Return TableCopy_image(SouDB, DsgDb, TableName, CurTableNum, FofflineSale_down)
        End If
        Dim LocalDR As OleDbDataReader = Nothing
        Dim Create_Table_Sql = ""
        Dim InsertSql = ""
        Try
            Create_Table_Sql = "delete * from  " + TableName
            DsgDb.RunSql(Create_Table_Sql, LocalDR)
            If Not IsNothing(LocalDR) Then LocalDR.Close()
            '进行插入操作
            Create_Table_Sql = "select count(*) as RecNum from  " + TableName
            SouDB.RunSql(Create_Table_Sql, LocalDR) : LocalDR.Read()
            ' This returns before any progress is shown; since the destination is already cleared,
            ' an empty server table leaves an empty local table.
            If LocalDR("RecNum") = 0 Then Return True '等于0就不需要插入了
            FofflineSale_down.Rec_Display_CurRow(CurTableNum) '移动光标
            FofflineSale_down.Rec_Set_TotalRec(CurTableNum, LocalDR("RecNum")) '显示总记录数
            Application.DoEvents()
            If Not IsNothing(LocalDR) Then LocalDR.Close()
            Create_Table_Sql = "select * from  " + TableName
            SouDB.RunSql(Create_Table_Sql, LocalDR)

            '创建一个动态添加的sql
            InsertSql = ("insert into [" + TableName + "] ")
            ' The column list is built once from the reader schema: columns ID, 名称, 金额 give
            ' "insert into [T] (名称,金额) values (". Each row later appends its values to a copy of
            ' this prefix.
            InsertSql = InsertSql + ("(")
            For I = 0 To LocalDR.FieldCount - 1
                If LocalDR.GetName(I).ToUpper <> "ID" Then
                    InsertSql += LocalDR.GetName(I) + ","
                End If
            Next
            InsertSql = InsertSql.Trim(",") : InsertSql += (") values (")
            Dim readcount = 0
            While (LocalDR.Read())
                FofflineSale_down.Rec_Add_1(CurTableNum)
                readcount += 1
                If readcount / 50 = Int(readcount / 50) Then Application.DoEvents()
                ' Reset to the shared prefix for every row, so values from the previous row aren't
                ' carried over.
                Create_Table_Sql = InsertSql '重新赋值，准备累加字段类型
                For I = 0 To LocalDR.FieldCount - 1
                    If LocalDR.GetName(I).ToUpper <> "ID" Then
                        Console.WriteLine(LocalDR.GetName(I).ToUpper + ":" + LocalDR.GetFieldType(I).Name.ToUpper)
                        ' Formatting is chosen by the column's .NET type. Strings are quoted with
                        ' doubled single quotes, and a DBNull string becomes '' through
                        ' Convert.ToString. Dates are written in OC_format_DateTime. Everything
                        ' else is appended as its plain text.
                        Select Case LocalDR.GetFieldType(I).Name.ToUpper
                            Case "String".ToUpper
                                '备注数据类型是空，会引起程序类型判断出错
                                Create_Table_Sql &= "'" & Sql_Str(LocalDR(I)) & "',"
                            Case "DateTime".ToUpper
                                ' IsDBNull is tested first because CDate can't convert DBNull; a
                                ' null date is written as the SQL keyword null.
                                Create_Table_Sql += If(IsDBNull(LocalDR(I)), "null,", "'" + CDate(LocalDR(I)).ToString(OC_format_DateTime) + "',")
                            Case Else
                                Create_Table_Sql &= "" & LocalDR(I) & ","
                        End Select

                    End If

                Next
                ' Trim(",") removes the trailing comma left by the last value before the list is
                ' closed.
                Create_Table_Sql = Create_Table_Sql.Trim(",") : Create_Table_Sql += ")"
                DsgDb.RunSql(Create_Table_Sql)
            End While
            Application.DoEvents()
            Return True
        Catch ex As Exception
            MessageBox.Show("从服务器下载数据失败！" + vbCrLf + "表名:" + TableName + vbCrLf + ex.Message)
            Return False
        Finally
            If Not IsNothing(LocalDR) Then LocalDR.Close()
        End Try
    End Function
    '单引号加倍，作为SQL字符串常量的内容
    Private Function Sql_Str(ByVal Val As Object) As String
        ' Convert.ToString maps Nothing and DBNull to an empty string, so null fields become ''.
        Return Convert.ToString(Val).Replace("'", "''")
    End Function
    Private Function Check_Server_Lsd_Djbh_Rules(ByRef MainDb As MyDB) As Boolean
        ' Reads the server's retail-sale numbering rule and accepts it only when its 中间 part
        ' contains 机器编号, so numbers from different offline tills can't collide. A missing rule, a
        ' rule without the machine code, or a read error each give a message and False.
        Dim JjncDJBH_Define_中间 = ""
        Dim MainDR As OleDbDataReader = Nothing
        Try
            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select 中间 from [单据编号定义] where [单据类型]='").Append(YwDj_Type.Lsd).Append("'")
            MainDb.RunSql(SqlStr.ToString, MainDR)
            If MainDR.HasRows = False Then
                MessageBox.Show("不能从服务器上读取到零售单的单据编号定义信息，断网操作不能实现！")
                Return False
            End If
            MainDR.Read()
            JjncDJBH_Define_中间 = OC_DbFiledVal_Ret_StrVal(MainDR("中间")) : If Not IsNothing(MainDR) Then MainDR.Close()
            If JjncDJBH_Define_中间.IndexOf("机器编号") = -1 Then '单据编号定义的编号规则里必须要有机器编号
                MessageBox.Show("因为服务器上的零售单--单据编号定义不规范，断网操作不能实现！" + vbCrLf + vbCrLf + "解决方法:请先在连机状态下，设置服务器的单据编号定义，将【零售单】单据编号定义的【中间】选择【机器编号】" + vbCrLf + vbCrLf + "说明:这是为了保证多台断网销售的电脑收银时产生的单据编号不重复！" + vbCrLf + "       在【基础资料维护】-【公司信息】定义好每台机器的编号，不同的机器定义不一样的编号。")
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show("因为服务器上的零售单--单据编号定义不规范，断网操作不能实现！" + vbCrLf + ex.Message)
            Return False
        Finally
            If Not IsNothing(MainDR) Then MainDR.Close()
        End Try
    End Function
    '检查本机默认的机器编号，是否在服务器上存在，没有的话，不能通过系统检查，因为无法产生新的单，或加入新的机器编号及相关单据编号定义
    Public Function Check_LocalJqbh_Exist_Server(ByVal LocalJqbh As String, ByRef MainDb As MyDB) As Boolean
        ' True only when the server's 默认机器信息 has a row whose 机器编号 equals LocalJqbh; no row, or an
        ' error, gives a message and False.
        Dim LocalDbStoreName = ""
        Dim MainDR As OleDbDataReader = Nothing
        Try
            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select 机器编号 from [默认机器信息] where [机器编号]='").Append(LocalJqbh).Append("'")
            MainDb.RunSql(SqlStr.ToString, MainDR)
            If MainDR.HasRows = False Then
                MessageBox.Show("当前机器上的机器编号不能在服务器上识别，断网操作不能实现！" + vbCrLf + vbCrLf + "解决:可能是服务器上的机器编号已更新，请先连网到服务器，重新在【公司信息】-选择本机的机器编号")
                Return False
            End If
            If Not IsNothing(MainDR) Then MainDR.Close()
            Return True
        Catch ex As Exception
            MessageBox.Show("检查当前机器上的机器编号是否能在服务器中识别失败，断网操作不能实现！" + vbCrLf + ex.Message)
            Return False
        Finally
            If Not IsNothing(MainDR) Then MainDR.Close()
        End Try
    End Function
    ''' <summary>
    ''' After a Yes, writes 0 to the 启用断网销售 setting so the next start runs online; the running
    ''' session is not switched. A No returns False without changing anything. Down_Info ends the
    ''' program after this call on either answer.
    ''' </summary>
    Private Function Set_Cancel_OfflineSale_Mode() As Boolean
        Try
            If MessageBox.Show("您现在确认软件要取消断网销售，改为连网模式吗？", "连网模式", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Return False
            write_gsxx_simp_para("启用断网销售", "0")
            MessageBox.Show("已成功转为连网模式，请重新打开软件")
            Return True
        Catch ex As Exception
            MessageBox.Show("转换软件为连网模式失败！" + vbCrLf + ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Finds the next retail serial on the server. The prefix from GetORSet_New_Djbh, plus one LIKE
    ''' wildcard "_" per serial digit from Get_dj_End, matches numbers of exactly that shape. The
    ''' highest is taken by descending sort. With prefix P and 4 digits the pattern is 'P____'; a
    ''' top number P0041 leaves 0041, so 42 is returned. No match returns 1; an exception returns 0.
    ''' </summary>
    Private Function Get_LsDj_Max_Lsh(ByRef MainDb As MyDB) As Integer
        Dim Sys_Debug_SqlStr = "" : Dim Djbh_number = "" : Dim Last_Lsh = 1
        Dim MainDR As OleDbDataReader = Nothing : Dim Djbh_Len = 4
        Try
            Dim Jqbh = GetORSet_New_Djbh(YwDj_Type.Lsd, False, False)
            Djbh_Len = Get_dj_End(YwDj_Type.Lsd)
            Dim LotNum = ""
            For I = 1 To Djbh_Len
                LotNum = LotNum + "_"
            Next
            MainDb.RunSql("select top 1 单据编号 from 零售总表 where 单据编号 like '" + Jqbh + LotNum + "' order by 单据编号 desc", MainDR)
            If MainDR.HasRows = True Then
                ' The prefix text is removed from the number so only the serial part remains for
                ' parsing.
                MainDR.Read() : Djbh_number = MainDR("单据编号") : Djbh_number = Djbh_number.Replace(Jqbh, "")
                While (True)
                    ' Keeps only the last Djbh_Len characters, then drops leading characters one
                    ' at a time until the rest is numeric: "A12" becomes "12", giving 13. If only
                    ' one non-numeric character remains, the serial restarts at 1.
                    If Djbh_number.Length > Djbh_Len Then Djbh_number = Djbh_number.Substring(Djbh_number.Length - Djbh_Len, Djbh_Len)
                    If IsNumeric(Djbh_number) Then
                        Last_Lsh = CInt(Djbh_number) + 1
                        Exit While
                    ElseIf Djbh_number.Length = 1 Then
                        Last_Lsh = 1 : Return Last_Lsh
                    Else
                        Djbh_number = Djbh_number.Substring(1, Djbh_number.Length - 1)
                    End If
                End While
                Return Last_Lsh
            Else
                Last_Lsh = 1 : Return Last_Lsh
            End If
        Catch ex As Exception
            MessageBox.Show("不能从主机上检索到最新的零售单号，断网销售可能会引起重复单号！" + vbCrLf + "请稍后再重新下载更新" + vbCrLf + ex.Message)
            Return 0
        Finally
            If Not IsNothing(MainDR) Then MainDR.Close()
        End Try

    End Function
    ''' <summary>
    ''' Reads 当前流水号 of the 零售单 rule in the database it is given; Down_Info passes the local one.
    ''' Returns 1 when the rule is missing and 0 after an error.
    ''' </summary>
    Private Function Get_LsDj_Cur_Lsh(ByRef MainDb As MyDB) As Integer
        Dim Cur_Lsh = 1
        Dim MainDR As OleDbDataReader = Nothing
        Try
            MainDb.RunSql("select 当前流水号 from 单据编号定义 where 单据类型='零售单'", MainDR)
            ' In this single-line If, the Else part covers both statements, so Read runs only when
            ' rows exist.
            If MainDR.HasRows = False Then Cur_Lsh = 1 Else MainDR.Read() : Cur_Lsh = MainDR("当前流水号")
            Return Cur_Lsh
        Catch ex As Exception
            MessageBox.Show("读取本机上最新的零售单流水号失败！" + vbCrLf + ex.Message)
            Return 0
        Finally
            If Not IsNothing(MainDR) Then MainDR.Close()
        End Try
    End Function
    '检查与上传有关的数据
    Public Function Upload_Data(ByVal Up_Type_Time_Flag As Boolean, ByVal No_Link_Server_Prompt_FLag As Boolean) As Boolean
        ' Sends offline records and counter deltas to the server. Up_Type_Time_Flag marks an
        ' interval call: interval mode 0 disables it, mode 1 sends only records dated up to
        ' Sleep_Time minutes ago, and other modes send everything, as non-interval calls always
        ' do. Each database runs one transaction, so a failing step rolls back server writes and
        ' local deletions together.
        If Cur_OfflineSale_UploadingOR_Downing_Flag = True Then Return False '正在上传或下载中，所以继续等待
        '如果是定时上传，而且定时间隔设置为不上传
        If Up_Type_Time_Flag = True And LOC_Int_OffLineSale_Upload_Mode_Sleep = 0 Then Return False
        Dim Flag = False
        Flag = Check_Link_Dbsys_Server()
        If Flag = False Then
            If No_Link_Server_Prompt_FLag = True Then MessageBox.Show("不能连接到主机，操作失败！")
            Return False
        Else '表示能连接主机，主机可用
            Cur_OfflineSale_UploadingOR_Downing_Flag = True '正在上传或下载中，防止在另一个地方调用同时上传
            Dim MainDb = New MyDB : Dim LocalDb As New MyDB
            Try '切换到主机，开始上传
                ' Open_Dbsys_Connect returns Nothing for an Access main database in the program
                ' folder or on an open failure.
                MainDb = Open_Dbsys_Connect() : If MainDb Is Nothing Then Return False
                LocalDb.OpenDb("access", Application.StartupPath + "\" + Main_Mdb_Filename, "", Mdb_Pass, "")
            Catch ex As Exception
                Cur_OfflineSale_UploadingOR_Downing_Flag = False '解锁上传与主机的状态
                MessageBox.Show("连接服务器失败！" + vbCrLf + ex.Message)
                Return False
            End Try

            '上传主机
            Dim FofflineSale_down = New frmofflinesale_down
            ' Only non-interval uploads show the form; the six rows match the CurTableNum indices
            ' 0 to 5 passed to the steps below.
            If Up_Type_Time_Flag = False Then
                FofflineSale_down.Text = "断网销售--正在资料上传，请稍候。。。"
                FofflineSale_down.Show()
                FofflineSale_down.Add_Row("商品", 0)
                FofflineSale_down.Add_Row("会员", 0)
                FofflineSale_down.Add_Row("出入金记录", 0)
                FofflineSale_down.Add_Row("促销单", 0)
                FofflineSale_down.Add_Row("库存动态表", 0)
                FofflineSale_down.Add_Row("零售记录", 0)
            End If
            ' Transactions start only here, so the early returns above leave no open transaction
            ' behind.
            MainDb.BeginTransaction() : LocalDb.BeginTransaction()
            Try
                Dim Up_Time = Now

                ' Timer mode 1 with Sleep_Time 30 at 14:00 gives Up_Time 13:30, and each dated
                ' step then handles only rows between OC_Min_Date and 13:30. Up_Time equal to
                ' OC_Min_Date means no date filter at all.
                If Up_Type_Time_Flag = True Then
                    If LOC_Int_OffLineSale_Upload_Mode_Sleep = 1 Then
                        Up_Time = Up_Time.AddMinutes(LOC_Int_OffLineSale_Upload_Mode_Sleep_Time * (-1))
                    Else
                        Up_Time = OC_Min_Date
                    End If
                Else
                    Up_Time = OC_Min_Date
                End If
                ' The 商品 and 会员 steps find rows through subqueries on 零售明细表 and 零售总表, so they must
                ' run before Table_Upload_lsjr deletes the uploaded sales. 商品 and 促销单 ignore
                ' Up_Time and always send the full local counters.
                If Table_Upload_SP(LocalDb, MainDb, 0, FofflineSale_down) = False Then GoTo ErrorFlag '商品 >>服务器
                If Table_Upload_Hy(LocalDb, MainDb, Up_Time, 1, FofflineSale_down) = False Then GoTo ErrorFlag ' 会员>>服务器
                If Table_Upload_Crjjr(LocalDb, MainDb, Up_Time, 2, FofflineSale_down) = False Then GoTo ErrorFlag '出入金+更新服务器的结算方式
                If Table_Upload_Spcxd(LocalDb, MainDb, 3, FofflineSale_down) = False Then GoTo ErrorFlag '商品促销单
                '如果是中途上传，只把时间内的数据上传到服务器上，而不是全部余额的东西：库存/零售单据进行还原再上传到主机
                If Table_Upload_Spkcdtb(LocalDb, MainDb, Up_Time, 4, FofflineSale_down) = False Then GoTo ErrorFlag '更新数据到库存动态表
                If Table_Upload_lsjr(LocalDb, MainDb, Up_Time, 5, FofflineSale_down) = False Then GoTo ErrorFlag '零售记录
                Cur_OfflineSale_UploadingOR_Downing_Flag = False '解锁上传与主机的状态
                ' Both transactions are committed only after all six steps succeed; the server is
                ' committed first.
                MainDb.Commit() : LocalDb.Commit()
                Return True
            Catch ex As Exception
                Cur_OfflineSale_UploadingOR_Downing_Flag = False '解锁上传与主机的状态
                MainDb.Rollback() : LocalDb.Rollback()
                MessageBox.Show("上传数据库到服务器失败！" + vbCrLf + ex.Message)
                Return False
            Finally '解锁上传与主机的状态
                Cur_OfflineSale_UploadingOR_Downing_Flag = False
                If FofflineSale_down.Visible = True Then FofflineSale_down.Close()
                FofflineSale_down = Nothing
            End Try
            Exit Function
ErrorFlag:
            Try
                ' Reached when a step returned False after showing its own message. Both
                ' transactions are rolled back and both connections closed. The Finally above has
                ' already released the lock and closed the form, because the GoTo left its Try.
                MainDb.Rollback() : LocalDb.Rollback() : MainDb.Close() : LocalDb.Close() : Return False
            Catch ex As Exception
                MessageBox.Show("上传单据--因为错误而终止事务" + vbCrLf + ex.Message) : Return False
            End Try

        End If
    End Function
    '返回已连接好的DB
    Private Function Open_Dbsys_Connect() As MyDB
        ' Opens the main database from the company settings. For Access it opens the
        ' Main_Mdb_Filename file in the configured folder; for any other DbType it builds a server
        ' connection from the SQL settings. Returns Nothing when the Access folder is the program
        ' folder or when opening throws, so callers test for Nothing.
        Dim MainDb = New MyDB
        Try
            Dim MainDbType As String = "" : Dim MainDbPath As String = ""
            Dim MainDbSQLServerName = "" : Dim MainDbSQLDBName = "" : Dim MainDbSQLUserName = "" : Dim MainDbSQLPassword As String = ""
            MainDbType = Read_gsxx_simp_para("DbType") : MainDbPath = Read_gsxx_simp_para("数据库路径")
            MainDbSQLServerName = Read_gsxx_simp_para("SQLServerName") : MainDbSQLDBName = Read_gsxx_simp_para("SQLDBname") : MainDbSQLUserName = Read_gsxx_simp_para("SQLUsername") : MainDbSQLPassword = Read_gsxx_simp_para("SQLPassword")
            Select Case MainDbType
                Case "access"
                    '数据库与软件在同一个路径下时，不支持断网操作，因为没有网，一般不可能将SQL的数据库还原到另一台电脑上
                    If Application.StartupPath.ToUpper.Trim.Trim("\") = MainDbPath.ToUpper.Trim.Trim("\") Then Return Nothing
                    MainDb.OpenDb("access", MainDbPath + "\" + Main_Mdb_Filename, "", Mdb_Pass, "")
                Case Else
                    MainDb.OpenDb(MainDbType, MainDbSQLDBName, MainDbSQLUserName, MainDbSQLPassword, MainDbSQLServerName)
            End Select
            Return MainDb
        Catch ex As Exception
            MessageBox.Show("连接服务器失败！" + vbCrLf + ex.Message)
            Return Nothing
        End Try
    End Function
    '检测是否可以连接到主机
    Public Function Check_Link_Dbsys_Server() As Boolean
        ' Uses the same settings as Open_Dbsys_Connect but only probes through Test_Link_Mdb or
        ' Test_Link_SQL and opens nothing. Unlike Open_Dbsys_Connect, it does not reject an Access
        ' database in the program folder.
        Try
            Dim MainDbType As String = "" : Dim MainDbPath As String = ""
            Dim MainDbSQLServerName = "" : Dim MainDbSQLDBName = "" : Dim MainDbSQLUserName = "" : Dim MainDbSQLPassword As String = ""
            MainDbType = Read_gsxx_simp_para("DbType") : MainDbPath = Read_gsxx_simp_para("数据库路径")
            MainDbSQLServerName = Read_gsxx_simp_para("SQLServerName") : MainDbSQLDBName = Read_gsxx_simp_para("SQLDBname") : MainDbSQLUserName = Read_gsxx_simp_para("SQLUsername") : MainDbSQLPassword = Read_gsxx_simp_para("SQLPassword")
            Dim Flag = False
            Select Case MainDbType
                Case "access"
                    Flag = Test_Link_Mdb(MainDbPath + "\" + Main_Mdb_Filename) '识别连接mdb是否正常
                Case Else
                    Flag = Test_Link_SQL(MainDbSQLServerName, MainDbSQLDBName, MainDbSQLUserName, MainDbSQLPassword)
            End Select
            Return Flag
        Catch ex As Exception
            MessageBox.Show("检测连接服务器失败！" + vbCrLf + ex.Message)
            Return False
        End Try
    End Function
    '上传商品的销售数量与最后销售时间
    Private Function Table_Upload_SP(ByRef SouDB As MyDB, ByRef DsgDb As MyDB, ByVal CurTableNum As Integer, ByRef FofflineSale_down As frmofflinesale_down) As Boolean
        ' Sends sales totals for products that appear in local 零售明细表. Each server 总销售数量 grows by
        ' the local value, and 最后销售时间 is replaced only when the local time is later. The local
        ' total is then zeroed so it won't be added twice. The count query serves only the
        ' progress display.
        Dim MainDr As OleDbDataReader = Nothing
        Try
            If Not IsNothing(MainDr) Then MainDr.Close()
            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select count(商品编号) as RecNum from 新商品信息 where 商品编号 in (select 商品编号 from 零售明细表)")
            SouDB.RunSql(SqlStr.ToString, MainDr)
            MainDr.Read()
            If MainDr("RecNum") = 0 Then Return True '等于0就不需要插入了
            FofflineSale_down.Rec_Display_CurRow(CurTableNum) '移动光标
            FofflineSale_down.Rec_Set_TotalRec(CurTableNum, MainDr("RecNum")) '显示总记录数
            Application.DoEvents()
            If Not IsNothing(MainDr) Then MainDr.Close()
            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select 商品编号,总销售数量,最后销售时间 from 新商品信息 where 商品编号 in (select 商品编号 from 零售明细表)")
            SouDB.RunSql(SqlStr.ToString, MainDr)
            Dim readcount = 0
            While (MainDr.Read())
                FofflineSale_down.Rec_Add_1(CurTableNum)
                readcount += 1
                If readcount / 10 = Int(readcount / 10) Then Application.DoEvents()
                ' Only this addition is guarded: when it fails, the time update and the local
                ' reset still run for that product.
                Try '防止有些数据错误引发事务终止
                    DsgDb.RunSql("update 新商品信息 set 总销售数量=总销售数量+" & MainDr("总销售数量") & " where 商品编号='" & Sql_Str(MainDr("商品编号")) & "'")
                Catch ex As Exception
                End Try
                DsgDb.RunSql("update 新商品信息 set 最后销售时间='" & MainDr("最后销售时间") & "' where 商品编号='" & Sql_Str(MainDr("商品编号")) & "' and 最后销售时间<'" & MainDr("最后销售时间") & "'") '最新销售时间 >），就替换掉，保证是最后的时间
                SouDB.RunSql("update 新商品信息 set 总销售数量=0  where 商品编号='" & Sql_Str(MainDr("商品编号")) & "'")
            End While
            Return True
        Catch ex As Exception
            MessageBox.Show("上传数据库到服务器失败！" + vbCrLf + "表名:商品" + vbCrLf + ex.Message)
            Return False
        Finally
            If Not IsNothing(MainDr) Then MainDr.Close()
        End Try
    End Function
    '上传出入金记录与结算方式金额
    Private Function Table_Upload_Crjjr(ByRef SouDB As MyDB, ByRef DsgDb As MyDB, ByVal Up_Time As Date, ByVal CurTableNum As Integer, ByRef FofflineSale_down As frmofflinesale_down) As Boolean
        '上传的记录表名
        '1、出入金记录>再把已插入主机数据库的记录仅本地删掉
        Dim MainDr As OleDbDataReader = Nothing
        ' Copies cash in/out records to the server one row at a time through the _DJStruct_Crjjr
        ' fields. Each amount is added to the server's 结算方式 balance of the same name, so a row of
        ' 50 raises that balance by 50 and a negative one lowers it. Finally it deletes exactly
        ' the uploaded local rows by repeating the same date filter.
        Try
            If Not IsNothing(MainDr) Then MainDr.Close()
            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select count(*) as RecNum from 出入金记录")
            If Up_Time <> OC_Min_Date Then SqlStr.Append(" where [日期] between ###" + OC_Min_Date.ToString(OC_format_DateTime) + "### and ###" + Up_Time.ToString(OC_format_DateTime) + "###")
            SouDB.RunSql(SqlStr.ToString, MainDr) : MainDr.Read()
            If MainDr("RecNum") = 0 Then Return True '等于0就不需要插入了
            FofflineSale_down.Rec_Display_CurRow(CurTableNum) '移动光标
            FofflineSale_down.Rec_Set_TotalRec(CurTableNum, MainDr("RecNum")) '显示总记录数
            Application.DoEvents()
            Dim Cur_Crjjr_dj As New MyDJ.Mdl_金额_收款单_付款单._DJStruct_Crjjr
            If Not IsNothing(MainDr) Then MainDr.Close()
            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select * from 出入金记录")
            If Up_Time <> OC_Min_Date Then SqlStr.Append(" where [日期] between ###" + OC_Min_Date.ToString(OC_format_DateTime) + "### and ###" + Up_Time.ToString(OC_format_DateTime) + "###")
            SouDB.RunSql(SqlStr.ToString, MainDr)
            Dim readcount = 0
            While (MainDr.Read())
                FofflineSale_down.Rec_Add_1(CurTableNum) : readcount += 1
                If readcount / 10 = Int(readcount / 10) Then Application.DoEvents()
                ' Assigning each column into the struct converts it to that field's type before
                ' the values are formatted into SQL.
                Cur_Crjjr_dj = New MyDJ.Mdl_金额_收款单_付款单._DJStruct_Crjjr : Cur_Crjjr_dj.DjType = MainDr("单据类型") : Cur_Crjjr_dj.DjType_djbh = MainDr("单据类型_单据编号") : Cur_Crjjr_dj.gh = MainDr("工号") : Cur_Crjjr_dj.Hykh = MainDr("会员卡号") : Cur_Crjjr_dj.je = MainDr("金额") : Cur_Crjjr_dj.StoreName = MainDr("门店名称") : Cur_Crjjr_dj.Jsfs = MainDr("结算方式") : Cur_Crjjr_dj.Rq = MainDr("日期") : Cur_Crjjr_dj.Ywy = MainDr("业务员") : Cur_Crjjr_dj.Bz = MainDr("备注") : Cur_Crjjr_dj.Jqbh = MainDr("机器编号")
                '出入金记录
                SqlStr = New System.Text.StringBuilder
                SqlStr.Append("insert into [出入金记录] (日期,单据类型,单据类型_单据编号,金额,工号,门店名称,结算方式,备注,业务员,会员卡号,机器编号) values (")
                SqlStr.Append("'").Append(Cur_Crjjr_dj.Rq.ToString(OC_format_DateTime)).Append("'")
                SqlStr.Append(",'").Append(Sql_Str(Cur_Crjjr_dj.DjType)).Append("'")
                SqlStr.Append(",'").Append(Sql_Str(Cur_Crjjr_dj.DjType_djbh)).Append("'")
                SqlStr.Append(",").Append(Cur_Crjjr_dj.je)
                SqlStr.Append(",'").Append(Sql_Str(Cur_Crjjr_dj.gh)).Append("'")
                SqlStr.Append(",'").Append(Sql_Str(Cur_Crjjr_dj.StoreName)).Append("'")
                SqlStr.Append(",'").Append(Sql_Str(Cur_Crjjr_dj.Jsfs)).Append("'")
                SqlStr.Append(",'").Append(Sql_Str(Cur_Crjjr_dj.Bz)).Append("'")
                SqlStr.Append(",'").Append(Sql_Str(Cur_Crjjr_dj.Ywy)).Append("'")
                SqlStr.Append(",'").Append(Sql_Str(Cur_Crjjr_dj.Hykh)).Append("'")
                SqlStr.Append(",'").Append(Sql_Str(Cur_Crjjr_dj.Jqbh)).Append("'")
                SqlStr.Append(")")
                DsgDb.RunSql(SqlStr.ToString)
                '更新主机的结算方式金额，质押退款单的情况下，负金额
                DsgDb.RunSql("update [结算方式] set [金额]=[金额]+" & Cur_Crjjr_dj.je & " where [名称]='" & Sql_Str(Cur_Crjjr_dj.Jsfs) & "'")
            End While
            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("delete * from 出入金记录")
            ' Same filter as the select above, so rows dated after Up_Time stay local for a later
            ' upload.
            If Up_Time <> OC_Min_Date Then SqlStr.Append(" where [日期] between ###" + OC_Min_Date.ToString(OC_format_DateTime) + "### and ###" + Up_Time.ToString(OC_format_DateTime) + "###")
            SouDB.RunSql(SqlStr.ToString)
            Return True
        Catch ex As Exception
            MessageBox.Show("上传数据库到服务器失败！" + vbCrLf + "表名:出入金记录" + vbCrLf + ex.Message)
            Return False
        Finally
            If Not IsNothing(MainDr) Then MainDr.Close()
        End Try
    End Function
    Private Function Table_Upload_lsjr(ByRef SouDB As MyDB, ByRef DsgDb As MyDB, ByVal Up_Time As Date, ByVal CurTableNum As Integer, ByRef FofflineSale_down As frmofflinesale_down) As Boolean
        '上传的记录表名
        '1、零售单
        '2、零售单明细
        Dim LocalDR As OleDbDataReader = Nothing
        ' Uploads sale headers first, then their detail lines, then deletes details and headers
        ' locally. For each header the server is checked for the same 单据编号; a duplicate returns
        ' False, which makes Upload_Data roll back everything sent so far. 本单积分 is always sent as
        ' 0.
        Dim LocalDR_Lsd_ZB As OleDbDataReader = Nothing
        Dim Cur_LsdZ_dj As New MyDJ.Mdl_金额_收款单_付款单._DJStruct_Lsd_ZB
        Dim Sql_Check As String
        Try
            If Not IsNothing(LocalDR) Then LocalDR.Close()
            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select count(*) as RecNum from 零售总表")
            If Up_Time <> OC_Min_Date Then SqlStr.Append(" where [日期] between ###" + OC_Min_Date.ToString(OC_format_DateTime) + "### and ###" + Up_Time.ToString(OC_format_DateTime) + "###")
            SouDB.RunSql(SqlStr.ToString, LocalDR) : LocalDR.Read()
            If LocalDR("RecNum") = 0 Then Return True '等于0就不需要插入了
            FofflineSale_down.Rec_Display_CurRow(CurTableNum) '移动光标
            FofflineSale_down.Rec_Set_TotalRec(CurTableNum, LocalDR("RecNum")) '显示总记录数
            Application.DoEvents()
            Cur_LsdZ_dj = New MyDJ.Mdl_金额_收款单_付款单._DJStruct_Lsd_ZB
            If Not IsNothing(LocalDR) Then LocalDR.Close()
            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select * from 零售总表")
            If Up_Time <> OC_Min_Date Then SqlStr.Append(" where [日期] between ###" + OC_Min_Date.ToString(OC_format_DateTime) + "### and ###" + Up_Time.ToString(OC_format_DateTime) + "###")
            SouDB.RunSql(SqlStr.ToString, LocalDR)
            Dim readcount = 0
            While (LocalDR.Read())
                FofflineSale_down.Rec_Add_1(CurTableNum) : readcount += 1
                If readcount / 10 = Int(readcount / 10) Then Application.DoEvents()
                Cur_LsdZ_dj = New MyDJ.Mdl_金额_收款单_付款单._DJStruct_Lsd_ZB
                Cur_LsdZ_dj.djbh = LocalDR("单据编号") : Cur_LsdZ_dj.rq = LocalDR("日期") : Cur_LsdZ_dj.ck = LocalDR("仓库") : Cur_LsdZ_dj.Th = LocalDR("退货") : Cur_LsdZ_dj.hykh = LocalDR("会员卡号") : Cur_LsdZ_dj.jsfs = LocalDR("结算方式") : Cur_LsdZ_dj.ywy = LocalDR("业务员") : Cur_LsdZ_dj.gh = LocalDR("工号") : Cur_LsdZ_dj.StoreName = LocalDR("门店名称") : Cur_LsdZ_dj.Jqbh = LocalDR("机器编号") : Cur_LsdZ_dj.hjcbje = LocalDR("合计成本金额") : Cur_LsdZ_dj.hjlsjje = LocalDR("合计零售价金额") : Cur_LsdZ_dj.hjje = LocalDR("合计金额") : Cur_LsdZ_dj.hjyhje = LocalDR("合计优惠金额") : Cur_LsdZ_dj.hjsl = LocalDR("合计数量") : Cur_LsdZ_dj.hjspzl = LocalDR("合计商品种类") : Cur_LsdZ_dj.hjfdje = LocalDR("合计返点金额") : Cur_LsdZ_dj.hjfdsphjje = 0 : Cur_LsdZ_dj.khgf = LocalDR("客户给付") : Cur_LsdZ_dj.zlje = LocalDR("找零金额") : Cur_LsdZ_dj.ZL_Mode = LocalDR("找零方式") : Cur_LsdZ_dj.ZL_Hykh = LocalDR("找零卡号") : Cur_LsdZ_dj.djbz = LocalDR("单据备注") : Cur_LsdZ_dj.hjmlje = LocalDR("合计毛利金额") : Cur_LsdZ_dj.hjmll = LocalDR("合计毛利率") : Cur_LsdZ_dj.HY_QK_Flag = LocalDR("欠款") : Cur_LsdZ_dj.Prn_Flag = Convert.ToBoolean(OC_DbFiledVal_Ret_DecimalVal(LocalDR("打印"))) : Cur_LsdZ_dj.Prn_DateTime_Str = LocalDR("打印时间").ToString
                Sql_Check = "select  单据编号 from 零售总表 where 单据编号='" + Sql_Str(Cur_LsdZ_dj.djbh) + "'"

                ' The check reader is reused for every header, so the previous one is closed
                ' first.
                If Not IsNothing(LocalDR_Lsd_ZB) Then LocalDR_Lsd_ZB.Close()
                '只插入不在服务器上存在的单据
                DsgDb.RunSql(Sql_Check.ToString, LocalDR_Lsd_ZB)
                If LocalDR_Lsd_ZB.HasRows = True Then
                    MessageBox.Show("零售单号:" + Cur_LsdZ_dj.djbh + " 在服务器上已存在，请检查单据号是否重复了！")
                    Return False
                End If
                Sql_Check = "insert into [零售总表] ("
                Sql_Check += "单据编号,日期,仓库,退货,会员卡号,结算方式,业务员, 工号, 门店名称,机器编号"
                Sql_Check += ",合计零售价金额, 合计金额,合计优惠金额,合计数量,合计商品种类,合计成本金额,合计返点金额,客户给付,找零金额,本单积分,合计毛利金额,合计毛利率,单据备注,欠款,找零方式,找零卡号, 打印,打印时间)"
                Sql_Check += " values ("

                Sql_Check += "'" + Sql_Str(Cur_LsdZ_dj.djbh) + "'"
                Sql_Check += ",'" + Cur_LsdZ_dj.rq.ToString(OC_format_DateTime) + "'"
                Sql_Check += ",'" + Sql_Str(Cur_LsdZ_dj.ck) + "'"
                Sql_Check += ",'" + Sql_Str(Cur_LsdZ_dj.Th) + "'"
                Sql_Check += ",'" + Sql_Str(Cur_LsdZ_dj.hykh) + "'"
                Sql_Check += ",'" + Sql_Str(Cur_LsdZ_dj.jsfs) + "'"
                Sql_Check += ",'" + Sql_Str(Cur_LsdZ_dj.ywy) + "'"
                Sql_Check += ",'" + Sql_Str(Cur_LsdZ_dj.gh) + "'"
                Sql_Check += ",'" + Sql_Str(Cur_LsdZ_dj.StoreName) + "'"
                Sql_Check += ",'" + Sql_Str(Cur_LsdZ_dj.Jqbh) + "'"
                Sql_Check &= "," & Cur_LsdZ_dj.hjlsjje
                Sql_Check &= "," & Cur_LsdZ_dj.hjje
                Sql_Check &= "," & Cur_LsdZ_dj.hjyhje
                Sql_Check &= "," & Cur_LsdZ_dj.hjsl
                Sql_Check &= "," & Cur_LsdZ_dj.hjspzl
                Sql_Check &= "," & Cur_LsdZ_dj.hjcbje
                Sql_Check &= "," & Cur_LsdZ_dj.hjfdje
                Sql_Check &= "," & Cur_LsdZ_dj.khgf
                Sql_Check &= "," & Cur_LsdZ_dj.zlje
                Sql_Check &= "," & 0 '本单积分，不上传的
                Sql_Check &= "," & Cur_LsdZ_dj.hjmlje
                Sql_Check &= "," & Cur_LsdZ_dj.hjmll
                Sql_Check += ",'" + Sql_Str(Cur_LsdZ_dj.djbz) + "'"
                Sql_Check &= "," & IIf(Cur_LsdZ_dj.HY_QK_Flag = False, 0, 1)
                Sql_Check += ",'" + Sql_Str(Cur_LsdZ_dj.ZL_Mode) + "'"
                Sql_Check += ",'" + Sql_Str(Cur_LsdZ_dj.ZL_Hykh) + "'"
                Sql_Check &= "," & Cur_LsdZ_dj.Prn_Flag
                Sql_Check += ",'" + Sql_Str(Cur_LsdZ_dj.Prn_DateTime_Str) + "'"
                Sql_Check += ")"
                DsgDb.RunSql(Sql_Check.ToString)
            End While

            Dim Cur_LsdMX = New MyDJ.Mdl_金额_收款单_付款单._DJStruct_Lsd_MX
            If Not IsNothing(LocalDR) Then LocalDR.Close()
            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select * from 零售明细表")
            ' With a time filter, details are chosen through their header's date, because the
            ' detail rows are matched to headers by 单据编号.
            If Up_Time <> OC_Min_Date Then
                SqlStr.Append(" where 单据编号 in (") : SqlStr.Append(" select 单据编号 from 零售总表 where [日期] between ###" + OC_Min_Date.ToString(OC_format_DateTime) + "### and ###" + Up_Time.ToString(OC_format_DateTime) + "###") : SqlStr.Append(" ) ")
            End If
            SouDB.RunSql(SqlStr.ToString, LocalDR)
            While (LocalDR.Read)
                Cur_LsdMX = New MyDJ.Mdl_金额_收款单_付款单._DJStruct_Lsd_MX
                Cur_LsdMX.djbh = LocalDR("单据编号")
                Cur_LsdMX.spbh = LocalDR("商品编号")
                Cur_LsdMX.Ys = LocalDR("颜色")
                Cur_LsdMX.Cm = LocalDR("尺码")
                Cur_LsdMX.sl = LocalDR("数量")
                Cur_LsdMX.dj = LocalDR("单价")
                Cur_LsdMX.zk = LocalDR("折扣")
                Cur_LsdMX.zkdj = LocalDR("折后单价")
                Cur_LsdMX.je = LocalDR("金额")
                Cur_LsdMX.Hdname = LocalDR("活动名称")
                Cur_LsdMX.Hdtype = LocalDR("活动类型")
                Cur_LsdMX.cbdj = LocalDR("成本单价")
                Cur_LsdMX.cbje = LocalDR("成本金额")
                Cur_LsdMX.fdl = LocalDR("商品返点率")
                Cur_LsdMX.fdje = LocalDR("商品返点金额")
                Cur_LsdMX.mlje = LocalDR("毛利金额")
                Cur_LsdMX.mll = LocalDR("毛利率")
                Cur_LsdMX.lsj = LocalDR("零售价")
                Cur_LsdMX.lsjje = LocalDR("零售价金额")
                Cur_LsdMX.yhje = LocalDR("优惠金额")
                Cur_LsdMX.Already_Thsl = LocalDR("已退货数")

                ' SqlStr is untyped, so here it holds a plain String that is then extended with
                ' &=.
                SqlStr = "insert into [零售明细表] ("
                SqlStr &= "单据编号,商品编号,颜色,尺码, 数量, 单价, 折扣, 折后单价,金额 ,零售价,零售价金额,优惠金额,成本单价,成本金额,商品返点率,商品返点金额,毛利金额,毛利率,活动名称,活动类型,已退货数 )"
                SqlStr &= " values ("
                SqlStr &= "'" + Sql_Str(Cur_LsdMX.djbh) + "'"
                SqlStr &= ",'" + Sql_Str(Cur_LsdMX.spbh) + "'"
                SqlStr &= ",'" + Sql_Str(Cur_LsdMX.Ys) + "'"
                SqlStr &= ",'" + Sql_Str(Cur_LsdMX.Cm) + "'"
                SqlStr &= "," & Cur_LsdMX.sl
                SqlStr &= "," & Cur_LsdMX.dj
                SqlStr &= "," & Cur_LsdMX.zk
                SqlStr &= "," & Cur_LsdMX.zkdj
                SqlStr &= "," & Cur_LsdMX.je
                SqlStr &= "," & Cur_LsdMX.lsj
                SqlStr &= "," & Cur_LsdMX.lsjje
                SqlStr &= "," & Cur_LsdMX.yhje
                SqlStr &= "," & Cur_LsdMX.cbdj
                SqlStr &= "," & Cur_LsdMX.cbje
                SqlStr &= "," & Cur_LsdMX.fdl
                SqlStr &= "," & Cur_LsdMX.fdje
                SqlStr &= "," & Cur_LsdMX.mlje
                SqlStr &= "," & Cur_LsdMX.mll
                SqlStr &= ",'" + Sql_Str(Cur_LsdMX.Hdname) + "'"
                SqlStr &= ",'" + Sql_Str(Cur_LsdMX.Hdtype) + "'"
                SqlStr &= "," & Cur_LsdMX.Already_Thsl
                SqlStr &= ")"
                DsgDb.RunSql(SqlStr.ToString)
            End While
            ' Details are deleted before headers because the detail filter looks up 零售总表; deleting
            ' headers first would leave the matching details behind.
            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("delete * from 零售明细表")
            If Up_Time <> OC_Min_Date Then
                SqlStr.Append(" where 单据编号 in (") : SqlStr.Append(" select 单据编号 from 零售总表 where [日期] between ###" + OC_Min_Date.ToString(OC_format_DateTime) + "### and ###" + Up_Time.ToString(OC_format_DateTime) + "###") : SqlStr.Append(" ) ")
            End If
            SouDB.RunSql(SqlStr.ToString)
            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("delete * from 零售总表")
            If Up_Time <> OC_Min_Date Then SqlStr.Append("  where [日期] between ###" + OC_Min_Date.ToString(OC_format_DateTime) + "### and ###" + Up_Time.ToString(OC_format_DateTime) + "###")
            SouDB.RunSql(SqlStr.ToString)
            Return True
        Catch ex As Exception
            MessageBox.Show("上传数据库到服务器失败！" + vbCrLf + "表名:零售记录" + vbCrLf + ex.Message)
            Return False
        Finally
            If Not IsNothing(LocalDR) Then LocalDR.Close()
            If Not IsNothing(LocalDR_Lsd_ZB) Then LocalDR_Lsd_ZB.Close()
        End Try
    End Function
    ''' <summary>
    ''' Adds local promotion sales to the server: header 合计已销售数量 by 单据编号, and line 已销售数量 by 单据编号 and
    ''' 商品编号. Local rows then get the same reset as after a download. Returns True early when the
    ''' local detail table is empty, and then the headers are skipped too.
    ''' </summary>
    Private Function Table_Upload_Spcxd(ByRef SouDB As MyDB, ByRef DsgDb As MyDB, ByVal CurTableNum As Integer, ByRef FofflineSale_down As frmofflinesale_down) As Boolean
        '上传的记录表名
        '3、商品促销单
        Dim MainDr As OleDbDataReader = Nothing
        Try
            If Not IsNothing(MainDr) Then MainDr.Close()
            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select count(*) as RecNum from 商品促销单明细表") : SouDB.RunSql(SqlStr.ToString, MainDr) : MainDr.Read()
            If MainDr("RecNum") = 0 Then Return True '等于0就不需要插入了
            FofflineSale_down.Rec_Display_CurRow(CurTableNum) '移动光标
            FofflineSale_down.Rec_Set_TotalRec(CurTableNum, MainDr("RecNum")) '显示总记录数
            Application.DoEvents()

            If Not IsNothing(MainDr) Then MainDr.Close()
            SouDB.RunSql("select 单据编号,合计已销售数量 from 商品促销单总表", MainDr)
            While (MainDr.Read)
                DsgDb.RunSql("update 商品促销单总表 set 合计已销售数量=合计已销售数量 + " & MainDr("合计已销售数量") & " where 单据编号='" & Sql_Str(MainDr("单据编号")) & "'")
            End While
            If Not IsNothing(MainDr) Then MainDr.Close()
            SouDB.RunSql("select 单据编号,已销售数量,商品编号 from 商品促销单明细表", MainDr)
            Dim readcount = 0
            While (MainDr.Read())
                FofflineSale_down.Rec_Add_1(CurTableNum) : readcount += 1
                If readcount / 10 = Int(readcount / 10) Then Application.DoEvents()
                DsgDb.RunSql("update 商品促销单明细表 set 已销售数量=已销售数量 + " & MainDr("已销售数量") & " where 单据编号='" & Sql_Str(MainDr("单据编号")) & "' and 商品编号='" & Sql_Str(MainDr("商品编号")) & "'")
            End While
            ' Subtract before zeroing, as in Down_Info: 数量 20 with 已销售数量 4 becomes 16 and 0.
            SouDB.RunSql("update 商品促销单总表 set 合计数量=合计数量- 合计已销售数量")
            SouDB.RunSql("update 商品促销单总表 set 合计已销售数量=0")
            SouDB.RunSql("update 商品促销单明细表 set 数量=数量- 已销售数量")
            SouDB.RunSql("update 商品促销单明细表 set 已销售数量=0")
            Return True
        Catch ex As Exception
            MessageBox.Show("上传数据库到服务器失败！" + vbCrLf + "表名:商品促销单" + vbCrLf + ex.Message)
            Return False
        Finally
            If Not IsNothing(MainDr) Then MainDr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Replays local stock movements on the server. Each row is inserted into the server's 库存动态表,
    ''' and its 数量 is added to the matching spyscmb row (same product, colour, size and warehouse)
    ''' and to the product's 新商品信息.数量. A negative quantity therefore lowers stock. Uploaded local
    ''' rows are then deleted with the same date filter. ClsSp.Kcdtb is reused as the holder for
    ''' each row.
    ''' </summary>
    Private Function Table_Upload_Spkcdtb(ByRef SouDB As MyDB, ByRef DsgDb As MyDB, ByVal Up_Time As Date, ByVal CurTableNum As Integer, ByRef FofflineSale_down As frmofflinesale_down) As Boolean
        '上传的记录表名
        '5、库存动态表
        Dim ClsSp As New Class_SP
        Dim LocalDR As OleDbDataReader = Nothing
        Try
            If Not IsNothing(LocalDR) Then LocalDR.Close()
            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select count(*) as RecNum from 库存动态表")
            If Up_Time <> OC_Min_Date Then SqlStr.Append(" where [日期] between ###" + OC_Min_Date.ToString(OC_format_DateTime) + "### and ###" + Up_Time.ToString(OC_format_DateTime) + "###")
            SouDB.RunSql(SqlStr.ToString, LocalDR) : LocalDR.Read()
            If LocalDR("RecNum") = 0 Then Return True '等于0就不需要插入了
            FofflineSale_down.Rec_Display_CurRow(CurTableNum) '移动光标
            FofflineSale_down.Rec_Set_TotalRec(CurTableNum, LocalDR("RecNum")) '显示总记录数
            Application.DoEvents()
            If Not IsNothing(LocalDR) Then LocalDR.Close()
            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select * from 库存动态表")
            If Up_Time <> OC_Min_Date Then SqlStr.Append(" where [日期] between ###" + OC_Min_Date.ToString(OC_format_DateTime) + "### and ###" + Up_Time.ToString(OC_format_DateTime) + "###")
            SouDB.RunSql(SqlStr.ToString, LocalDR)
            Dim readcount = 0
            While (LocalDR.Read())
                FofflineSale_down.Rec_Add_1(CurTableNum) : readcount += 1
                If readcount / 10 = Int(readcount / 10) Then Application.DoEvents()
                ClsSp.Kcdtb.djbh = LocalDR("单据编号") : ClsSp.Kcdtb.dwbh = LocalDR("单位编号") : ClsSp.Kcdtb.dwmc = LocalDR("单位名称") : ClsSp.Kcdtb.rq = LocalDR("日期") : ClsSp.Kcdtb.ywlx = LocalDR("业务") : ClsSp.Kcdtb.ck = LocalDR("仓库") : ClsSp.Kcdtb.spbh = LocalDR("商品编号") : ClsSp.Kcdtb.Ys = LocalDR("颜色") : ClsSp.Kcdtb.Cm = LocalDR("尺码") : ClsSp.Kcdtb.sl = LocalDR("数量") : ClsSp.Kcdtb.dj = LocalDR("单价") : ClsSp.Kcdtb.je = LocalDR("金额") : ClsSp.Kcdtb.cbdj = LocalDR("成本单价") : ClsSp.Kcdtb.cbje = LocalDR("成本金额") : ClsSp.Kcdtb.gh = LocalDR("工号") : ClsSp.Kcdtb.ywy = LocalDR("业务员") : ClsSp.Kcdtb.fdl = LocalDR("返点率") : ClsSp.Kcdtb.fdje = LocalDR("返点金额") : ClsSp.Kcdtb.StoreName = LocalDR("门店名称") : ClsSp.Kcdtb.Jqbh = LocalDR("机器编号")

                Dim Ss_Sm = "insert into [库存动态表] (单据编号,单位编号,单位名称,日期,业务,仓库,商品编号,颜色,尺码,数量,单价,金额,成本单价,成本金额,工号,业务员,返点率,返点金额,门店名称,机器编号)  "
                Ss_Sm += " values ('" + Sql_Str(ClsSp.Kcdtb.djbh) + "'"
                Ss_Sm += ",'" + Sql_Str(ClsSp.Kcdtb.dwbh) + "'"
                Ss_Sm += ",'" + Sql_Str(ClsSp.Kcdtb.dwmc) + "'"
                Ss_Sm += ",'" + ClsSp.Kcdtb.rq.ToString(OC_format_DateTime) + "'"
                Ss_Sm += ",'" + Sql_Str(ClsSp.Kcdtb.ywlx) + "'"
                Ss_Sm += ",'" + Sql_Str(ClsSp.Kcdtb.ck) + "'"
                Ss_Sm += ",'" + Sql_Str(ClsSp.Kcdtb.spbh) + "'"
                Ss_Sm += ",'" + Sql_Str(ClsSp.Kcdtb.Ys) + "'"
                Ss_Sm += ",'" + Sql_Str(ClsSp.Kcdtb.Cm) + "'"
                Ss_Sm &= "," & ClsSp.Kcdtb.sl
                Ss_Sm &= "," & ClsSp.Kcdtb.dj
                Ss_Sm &= "," & ClsSp.Kcdtb.je
                Ss_Sm &= "," & ClsSp.Kcdtb.cbdj
                Ss_Sm &= "," & ClsSp.Kcdtb.cbje
                Ss_Sm += ",'" + Sql_Str(ClsSp.Kcdtb.gh) + "'"
                Ss_Sm += ",'" + Sql_Str(ClsSp.Kcdtb.ywy) + "'"
                Ss_Sm &= "," & ClsSp.Kcdtb.fdl
                Ss_Sm &= "," & ClsSp.Kcdtb.fdje
                Ss_Sm += ",'" + Sql_Str(ClsSp.Kcdtb.StoreName) + "'"
                Ss_Sm += ",'" + Sql_Str(ClsSp.Kcdtb.Jqbh) + "'"
                Ss_Sm += ")"
                DsgDb.RunSql(Ss_Sm.ToString)
                Dim Update_spscmb_Obj As Integer
                Ss_Sm = "update [spyscmb] set [数量]=[数量]+" & ClsSp.Kcdtb.sl & " where [商品编号]='" & Sql_Str(ClsSp.Kcdtb.spbh) & "' and [颜色]='" & Sql_Str(ClsSp.Kcdtb.Ys) & "' and [尺码]='" & Sql_Str(ClsSp.Kcdtb.Cm) & "' and [仓库]='" & Sql_Str(ClsSp.Kcdtb.ck) & "'"
                ' Update_spscmb_Obj is filled by this RunSql overload and tested below. A value
                ' under 1 is taken as no matching stock row, and one is created holding this
                ' movement's quantity.
                DsgDb.RunSql(Ss_Sm.ToString, Update_spscmb_Obj)
                If Update_spscmb_Obj < 1 Then DsgDb.RunSql("insert into [spyscmb] (商品编号,颜色,尺码,仓库,数量) values ('" & Sql_Str(ClsSp.Kcdtb.spbh) & "','" & Sql_Str(ClsSp.Kcdtb.Ys) & "','" & Sql_Str(ClsSp.Kcdtb.Cm) & "','" & Sql_Str(ClsSp.Kcdtb.ck) & "'," & ClsSp.Kcdtb.sl & ")")
                DsgDb.RunSql("update [新商品信息] set [数量]=[数量]+" & ClsSp.Kcdtb.sl & " where [商品编号]='" & Sql_Str(ClsSp.Kcdtb.spbh) & "'") '同时更新商品信息.数量
            End While
            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("delete * from 库存动态表")
            If Up_Time <> OC_Min_Date Then SqlStr.Append(" where [日期] between ###" + OC_Min_Date.ToString(OC_format_DateTime) + "### and ###" + Up_Time.ToString(OC_format_DateTime) + "###")
            SouDB.RunSql(SqlStr.ToString)
            Return True
        Catch ex As Exception
            MessageBox.Show("上传数据库到服务器失败！" + vbCrLf + "表名:库存" + vbCrLf + ex.Message)
            Return False
        Finally
            If Not IsNothing(LocalDR) Then LocalDR.Close()
        End Try
    End Function
    ''' <summary>
    ''' Two member uploads in one step. First, each 会员积分表 row is copied and its 积分变化 added to the
    ''' server member's 积分点数, and the uploaded log rows are deleted. Second, for each local member
    ''' found in 零售总表, consumption counters are added to the server, while 最高消费金额 and 最新消费日期 only
    ''' replace smaller or earlier server values. Last, all local members are reset as after a
    ''' download.
    ''' </summary>
    Private Function Table_Upload_Hy(ByRef SouDB As MyDB, ByRef DsgDb As MyDB, ByVal Up_time As Date, ByVal CurTableNum As Integer, ByRef FofflineSale_down As frmofflinesale_down) As Boolean
        '上传的记录表名
        '2、会员卡号的积分与次数，累计金额，都传到服务器上
        Dim LocalDR As OleDbDataReader = Nothing
        Dim Sql_Sm = ""
        Try
            If Not IsNothing(LocalDR) Then LocalDR.Close()
            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select count(*) as RecNum from 会员积分表 ")
            If Up_time <> OC_Min_Date Then SqlStr.Append(" where [日期] between ###" + OC_Min_Date.ToString(OC_format_DateTime) + "### and ###" + Up_time.ToString(OC_format_DateTime) + "###")
            SouDB.RunSql(SqlStr.ToString, LocalDR) : LocalDR.Read()
            ' When there are no points rows the method returns here, so the member-counter part
            ' below is skipped for that upload.
            If LocalDR("RecNum") = 0 Then Return True '等于0就不需要插入了
            FofflineSale_down.Rec_Display_CurRow(CurTableNum) '移动光标
            FofflineSale_down.Rec_Set_TotalRec(CurTableNum, LocalDR("RecNum")) '显示总记录数
            Application.DoEvents()
            If Not IsNothing(LocalDR) Then LocalDR.Close()
            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select * from 会员积分表 ")
            If Up_time <> OC_Min_Date Then SqlStr.Append(" where [日期] between ###" + OC_Min_Date.ToString(OC_format_DateTime) + "### and ###" + Up_time.ToString(OC_format_DateTime) + "###")
            SouDB.RunSql(SqlStr.ToString, LocalDR)
            Dim readcount = 0
            While (LocalDR.Read())
                FofflineSale_down.Rec_Add_1(CurTableNum) : readcount += 1
                If readcount / 10 = Int(readcount / 10) Then Application.DoEvents()
                Dim rqTmp As Date
                Dim Insert_Sql = "insert into [会员积分表] "
                Insert_Sql += "(会员卡号,积分变化,日期,业务,门店名称,机器编号,备注) "
                Insert_Sql += " values ("
                Insert_Sql &= "'" & Sql_Str(LocalDR("会员卡号")) & "',"
                Insert_Sql &= "" & LocalDR("积分变化") & "," + "'"

                rqTmp = LocalDR("日期")
                Insert_Sql += "" + rqTmp.ToString(OC_format_DateTime) + "',"
                Insert_Sql &= "'" & Sql_Str(LocalDR("业务")) & "',"
                Insert_Sql &= "'" & Sql_Str(LocalDR("门店名称")) & "',"
                Insert_Sql &= "'" & Sql_Str(LocalDR("机器编号")) & "',"
                Insert_Sql &= "'" & Sql_Str(LocalDR("备注")) & "'"
                Insert_Sql += ")"
                DsgDb.RunSql(Insert_Sql.ToString)
                ' Points are applied as a delta: 积分变化 -100 lowers 积分点数 by 100.
                DsgDb.RunSql("update 会员信息 set 积分点数=积分点数 + " & LocalDR("积分变化") & " where 会员卡号='" & Sql_Str(LocalDR("会员卡号")) & "'")

            End While
            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("delete * from 会员积分表")
            If Up_time <> OC_Min_Date Then SqlStr.Append(" where [日期] between ###" + OC_Min_Date.ToString(OC_format_DateTime) + "### and ###" + Up_time.ToString(OC_format_DateTime) + "###")
            SouDB.RunSql(SqlStr.ToString)
            If Not IsNothing(LocalDR) Then LocalDR.Close()
            SouDB.RunSql("select * from 会员信息 where 会员卡号 in ( select 会员卡号 from 零售总表)  ", LocalDR)
            While (LocalDR.Read)
                Sql_Sm = "update 会员信息 set"
                Sql_Sm &= (" 消费累计金额=消费累计金额  + " & LocalDR("消费累计金额"))
                Sql_Sm &= (" ,消费次数=消费次数 + " & LocalDR("消费次数"))
                Sql_Sm &= (" ,返点商品消费累计金额=返点商品消费累计金额 + " & LocalDR("返点商品消费累计金额"))
                Sql_Sm &= (" ,返点商品返点累计金额=返点商品返点累计金额  + " & LocalDR("返点商品返点累计金额"))
                Sql_Sm &= (" where 会员卡号='" & Sql_Str(LocalDR("会员卡号")) & "'")
                DsgDb.RunSql(Sql_Sm)

                Sql_Sm = "update 会员信息 set"
                Sql_Sm &= (" 最高消费金额= " & LocalDR("最高消费金额"))
                Sql_Sm &= (" where 会员卡号='" & Sql_Str(LocalDR("会员卡号")) & "' and 最高消费金额<" & LocalDR("最高消费金额"))
                DsgDb.RunSql(Sql_Sm) '最高消费金额大于服务器上才替换掉

                Sql_Sm = "update 会员信息 set"
                Sql_Sm &= (" 最新消费日期= '" & LocalDR("最新消费日期") & "'")
                Sql_Sm &= (" where 会员卡号='" & Sql_Str(LocalDR("会员卡号")) & "' and 最新消费日期<'" & LocalDR("最新消费日期") & "'")
                DsgDb.RunSql(Sql_Sm) '最新消费日期比服务器上大，才替换掉
            End While
            ' Applies to all local members, not only those uploaded: 允许消费次数 10 with 消费次数 3 becomes
            ' 7 and 0, matching the server, which now holds the 3.
            SouDB.RunSql("update 会员信息 set 消费累计金额=0,允许消费次数=允许消费次数-消费次数,返点商品消费累计金额=0,返点商品返点累计金额=0")
            SouDB.RunSql("update 会员信息  set 消费次数=0")
            Return True
        Catch ex As Exception
            MessageBox.Show("上传数据库到服务器失败！" + vbCrLf + "表名:会员信息与积分" + vbCrLf + ex.Message)
            Return False
        Finally
            If Not IsNothing(LocalDR) Then LocalDR.Close()
        End Try
    End Function
    '开始软件时检查是否要重新下载资料
    Public Function Check_Down_Flag() As Boolean
        ' Mode 0 never downloads at start-up and mode 1 always does. Mode 2 downloads only when
        ' the stored date differs from today's yyyy-MM-dd text, so a stored date equal to today
        ' returns False. Any other mode downloads.
        Select Case LOC_Int_OffLineSale_Down_Mode
            Case 0
                Return False '每次开启软件，不用下载
            Case 1
                Return True '没有下载过每次开启软件，都需要下载
            Case 2
                '当日没有下载过才会下载
                Dim Down_date = Read_gsxx_simp_para("下载断网资料的日期")
                If Down_date = Today.ToString("yyyy-MM-dd") Then
                    Return False
                Else
                    Return True
                End If
            Case Else
                Return True
        End Select
    End Function
    Public Function Set_OffLineSale_Down_Date() As Boolean
        ' Stores today's date in the same yyyy-MM-dd form that Check_Down_Flag compares; a write
        ' error is swallowed and reported only through False.
        Try
            LOC_Str_Offline_Down_Date = Today.ToString("yyyy-MM-dd")
            write_gsxx_simp_para("下载断网资料的日期", LOC_Str_Offline_Down_Date)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function 暂不用_First_Open_OfflineSale_Mdb_Clear() As Boolean
        ' After confirmation, renames the local database to a timestamped .bak file in the startup
        ' folder and copies the Main_Mdb_EMP_Filename template in its place.
        Try
            If MessageBox.Show("启用断网模式后，本机电脑上的数据将被清空并从服务器上下载资料，您确认要启用断网模式吗？", "确认", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Return False
            ' The yyyy_MM_dd_HH_mm_ss stamp makes each backup name unique to the second.
            If File.Exists(Application.StartupPath + "\" + Main_Mdb_Filename) Then File.Move(Application.StartupPath + "\" + Main_Mdb_Filename, Application.StartupPath + "\启用断网前备份_" + Now.ToString("yyyy_MM_dd_HH_mm_ss") + ".bak")
            If Not File.Exists(Application.StartupPath + "\" + Main_Mdb_EMP_Filename) Then MessageBox.Show("软件路径下缺少文件:" + Main_Mdb_EMP_Filename + "，不能启用断网模式！" + vbCrLf + vbCrLf + "解决:您可以从更新包里找到这个文件") : Return False
            File.Copy(Application.StartupPath + "\" + Main_Mdb_EMP_Filename, Application.StartupPath + "\" + Main_Mdb_Filename)
            Return True
        Catch ex As Exception
            MessageBox.Show("启用断网模式前要先清空本机的数据，清空操作失败！" + vbCrLf + ex.Message)
            Return False
        End Try
    End Function
End Module
End Namespace
