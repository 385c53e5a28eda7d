' Brings an existing database up to the current schema and seed data, and adds default rows to a
' separate system database. DbUpdate_Main takes a Dbtype string that picks Access or other column
' syntax. It works on the given MyDB, or on CNmain when none is passed. It creates missing tables
' and columns, backfills new columns and rewrites user-group permission strings. It then calls
' Must_Update, which adds missing settlement methods, strips warehouse and store tokens from group
' permissions and calls yszcmz_check for default size and colour groups. DbUpdate_Sys opens the
' system .mdb on its own connection, and most steps check for their table, column or row first, so
' a rerun adds only what is missing.
Option Compare Text

Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyHD
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.MyRunTimes

Module Mdl_软件更新
    ''' <summary>
    ''' Shared by Must_Update only; each insert there replaces it with a new builder before
    ''' appending, so no text carries over between statements.
    ''' </summary>
    Dim SQLstr As Text.StringBuilder
    ''' <summary>
    ''' Because UpDB is ByRef, a caller that passes a variable holding Nothing gets that variable
    ''' set to CNmain.
    ''' </summary>
    Public Sub Must_Update(Optional ByRef UpDB As MyDB = Nothing)
        Dim Dr As OleDb.OleDbDataReader = Nothing
        Try
            If IsNothing(UpDB) Then UpDB = CNmain
            ' RunSql fills Dr with the query's reader; HasRows False means the method is absent,
            ' so each of the three names is inserted at most once, all with 顺序 4 and 金额 0.
            UpDB.RunSql("select 名称 from 结算方式 where 名称='微信'", Dr)
            If Dr.HasRows = False Then
                SQLstr = New Text.StringBuilder
                ' Closed before the insert so no reader from UpDB is still open when the next
                ' statement runs on it.
                If Not IsNothing(Dr) Then Dr.Close()
                SQLstr.Append("insert into [结算方式] (顺序,名称,金额) values (4,'微信',0)")
                UpDB.RunSql(SQLstr.ToString)
            End If
            If Not IsNothing(Dr) Then Dr.Close()
            UpDB.RunSql("select 名称 from 结算方式 where 名称='支付宝'", Dr)
            If Dr.HasRows = False Then
                SQLstr = New Text.StringBuilder
                If Not IsNothing(Dr) Then Dr.Close()
                SQLstr.Append("insert into [结算方式] (顺序,名称,金额) values (4,'支付宝',0)")
                UpDB.RunSql(SQLstr.ToString)
            End If
            If Not IsNothing(Dr) Then Dr.Close()

            UpDB.RunSql("select 名称 from 结算方式 where 名称='微信代金券'", Dr)
            If Dr.HasRows = False Then
                SQLstr = New Text.StringBuilder
                If Not IsNothing(Dr) Then Dr.Close()
                SQLstr.Append("insert into [结算方式] (顺序,名称,金额) values (4,'微信代金券',0)")
                UpDB.RunSql(SQLstr.ToString)
            End If
            If Not IsNothing(Dr) Then Dr.Close()


            ' All rows are read into two parallel lists and the reader is closed before any
            ' update, so the updates never run while this reader is open. For example,
            ' ':销售::所有仓库::所有门店:' becomes ':销售:'.
            UpDB.RunSql("select 名称,权限 from 员工用户组 ", Dr)
            Dim StrZGYH As String, 权限 As String
            Dim 名称表 As New List(Of String), 权限表 As New List(Of String)
            While Dr.Read = True
                StrZGYH = OC_DbFiledVal_Ret_StrVal(Dr("名称"))
                权限 = OC_DbFiledVal_Ret_StrVal(Dr("权限"))
                权限 = 权限.Replace(":所有仓库:", "")
                权限 = 权限.Replace(":所有门店:", "")
                名称表.Add(StrZGYH) : 权限表.Add(权限)
            End While
            Dr.Close()
            ' Every group is rewritten on every call, changed or not, which is harmless because
            ' the tokens are already gone after the first run. Quotes are doubled, so a name
            ' O'Neil is written as 'O''Neil'.
            For I As Integer = 0 To 名称表.Count - 1
                StrZGYH = 名称表(I) : 权限 = 权限表(I)
                UpDB.RunSql("update 员工用户组 set 权限='" & 权限.Replace("'", "''") & "' where 名称='" & StrZGYH.Replace("'", "''") & "'")
            Next
            yszcmz_check(UpDB)

        Catch ex As Exception
            ' Any exception skips the remaining steps, and Finally still closes Dr. Because it is
            ' caught here, a failure does not stop the later steps of DbUpdate_Main.
            MessageBox.Show("升级主数据库失败！" & vbCrLf & ex.Message)
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try

    End Sub

    '--------------------------------
    Public Sub yszcmz_check(Optional ByRef UpDB As MyDB = Nothing)
        ' Ensures size group '均码' and colour groups '均色' and '全部' exist; '全部' gets a '|'-separated
        ' list of 14 colours. The Catch is empty, so any exception ends the remaining checks
        ' without a message.
        Dim br As OleDb.OleDbDataReader = Nothing
        Try
            If IsNothing(UpDB) Then UpDB = CNmain
            If Not IsNothing(br) Then br.Close()

            UpDB.RunSql("select * from spcmz where 名称='均码' ", br)
            If br.HasRows = False Then
                If Not IsNothing(br) Then br.Close()
                UpDB.RunSql("insert into spcmz(名称,尺码) values ('均码','均码')")
            End If
            If Not IsNothing(br) Then br.Close()

            UpDB.RunSql("select * from spysz where 名称='均色' ", br)
            If br.HasRows = False Then
                If Not IsNothing(br) Then br.Close()
                UpDB.RunSql("insert into spysz(名称,颜色) values ('均色','均色')")
            End If
            If Not IsNothing(br) Then br.Close()

            UpDB.RunSql("select * from spysz where 名称='全部' ", br)
            If br.HasRows = False Then
                If Not IsNothing(br) Then br.Close()
                UpDB.RunSql("insert into spysz(名称,颜色) values ('全部','白色|橙色|粉色|黑色|红色|黄色|灰色|金色|蓝色|绿色|银灰|藏青|紫色|棕色')")
            End If
        Catch ex As Exception

        Finally
            If Not IsNothing(br) Then br.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Dbtype "access" selects Access syntax. Option Compare Text makes Select Case match it
    ''' case-insensitively, so "Access" works too. Any other value gets IDENTITY and nvarchar(n)
    ''' columns. Any exception is shown once and the remaining blocks are skipped.
    ''' </summary>
    Public Sub DbUpdate_Main(Dbtype As String, Optional ByRef UpDB As MyDB = Nothing)
        Dim FRM户部况 As New FrmDbUpdate
        Dim Dr As OleDb.OleDbDataReader = Nothing
        Dim Strformname As String = ""
        Dim YGZH_sum As Integer = -1
        Try
            If IsNothing(UpDB) Then UpDB = CNmain
            ' DoEvents lets the progress form paint before the blocking schema work starts, then
            ' the thread pauses 500 ms.
            FRM户部况.Show()
            System.Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(500)
            ' DB_Table_add receives NewFiled_name(0) holding the column count as text, and indices
            ' 1..sum holding names that match NewFiled_Prop(1..sum); NewFiled_Prop(0) stays
            ' Nothing. Here sum reaches 5, so NewFiled_name(0) is "5".
            If UpDB.DB_Table_Check_exist("spyscmzjm") = False Then
                Dim sum As Integer = 0
                Dim NewFiled_name() As String, NewFiled_Prop() As String
                sum += 1 : ReDim Preserve NewFiled_name(sum) : NewFiled_name(sum) = "id" '2015.10.16
                Select Case Dbtype
                    Case "access"
                        ' Access gets an autoincrement primary key with no type name; other
                        ' databases get int IDENTITY.
                        ReDim Preserve NewFiled_Prop(sum) : NewFiled_Prop(sum) = " autoincrement(1,1) primary key"
                    Case Else
                        ReDim Preserve NewFiled_Prop(sum) : NewFiled_Prop(sum) = "int PRIMARY KEY IDENTITY"
                End Select

                sum += 1 : ReDim Preserve NewFiled_name(sum) : NewFiled_name(sum) = "助记码"
                ReDim Preserve NewFiled_Prop(sum) : NewFiled_Prop(sum) = "nvarchar(255) NULL"
                sum += 1 : ReDim Preserve NewFiled_name(sum) : NewFiled_name(sum) = "商品编号"
                ReDim Preserve NewFiled_Prop(sum) : NewFiled_Prop(sum) = "nvarchar(255) NULL"
                sum += 1 : ReDim Preserve NewFiled_name(sum) : NewFiled_name(sum) = "颜色"
                ReDim Preserve NewFiled_Prop(sum) : NewFiled_Prop(sum) = "nvarchar(255) NULL"
                sum += 1 : ReDim Preserve NewFiled_name(sum) : NewFiled_name(sum) = "尺码"
                ReDim Preserve NewFiled_Prop(sum) : NewFiled_Prop(sum) = "nvarchar(255) NULL"

                NewFiled_name(0) = sum.ToString
                UpDB.DB_Table_add("spyscmzjm", NewFiled_name, NewFiled_Prop)
            End If

            ' Built the same way with three columns, so NewFiled_name(0) is "3".
            If UpDB.DB_Table_Check_exist("spcmz") = False Then
                Dim sum As Integer = 0
                Dim NewFiled_name() As String, NewFiled_Prop() As String
                sum += 1 : ReDim Preserve NewFiled_name(sum) : NewFiled_name(sum) = "id" '2015.10.16
                Select Case Dbtype
                    Case "access"
                        ReDim Preserve NewFiled_Prop(sum) : NewFiled_Prop(sum) = " autoincrement(1,1) primary key"
                    Case Else
                        ReDim Preserve NewFiled_Prop(sum) : NewFiled_Prop(sum) = "int PRIMARY KEY IDENTITY"
                End Select
                sum += 1 : ReDim Preserve NewFiled_name(sum) : NewFiled_name(sum) = "名称"
                ReDim Preserve NewFiled_Prop(sum) : NewFiled_Prop(sum) = "nvarchar(255) NULL"
                sum += 1 : ReDim Preserve NewFiled_name(sum) : NewFiled_name(sum) = "尺码"
                ReDim Preserve NewFiled_Prop(sum) : NewFiled_Prop(sum) = "nvarchar(255) NULL"

                NewFiled_name(0) = sum.ToString
                UpDB.DB_Table_add("spcmz", NewFiled_name, NewFiled_Prop)
            End If

            ' The backfill runs only in the pass that adds the column, so every existing product
            ' gets '所有' once and later edits are never overwritten.
            If UpDB.DB_Field_Check_exist("新商品信息", "尺码组") = False Then
                UpDB.DB_field_add("新商品信息", "尺码组", "nvarchar(255) NULL")
                UpDB.RunSql("update 新商品信息 set 尺码组='所有'")
            End If
            If UpDB.DB_Table_Check_exist("spysz") = False Then
                Dim sum As Integer = 0
                Dim NewFiled_name() As String, NewFiled_Prop() As String
                sum += 1 : ReDim Preserve NewFiled_name(sum) : NewFiled_name(sum) = "id" '2015.10.16
                Select Case Dbtype
                    Case "access"
                        ReDim Preserve NewFiled_Prop(sum) : NewFiled_Prop(sum) = " autoincrement(1,1) primary key"
                    Case Else
                        ReDim Preserve NewFiled_Prop(sum) : NewFiled_Prop(sum) = "int PRIMARY KEY IDENTITY"
                End Select
                sum += 1 : ReDim Preserve NewFiled_name(sum) : NewFiled_name(sum) = "名称"
                ReDim Preserve NewFiled_Prop(sum) : NewFiled_Prop(sum) = "nvarchar(255) NULL"
                sum += 1 : ReDim Preserve NewFiled_name(sum) : NewFiled_name(sum) = "颜色"
                ReDim Preserve NewFiled_Prop(sum) : NewFiled_Prop(sum) = "nvarchar(255) NULL"

                NewFiled_name(0) = sum.ToString
                UpDB.DB_Table_add("spysz", NewFiled_name, NewFiled_Prop)
            End If
            If UpDB.DB_Field_Check_exist("新商品信息", "颜色组") = False Then
                UpDB.DB_field_add("新商品信息", "颜色组", "nvarchar(255) NULL")

                UpDB.RunSql("update 新商品信息 set 颜色组='所有'")
            End If
            If Not IsNothing(Dr) Then Dr.Close()
            ' Arrays grow by one per row; YGZH_sum ends as the last index, or stays -1 when there
            ' are no groups, so the For loop below is skipped.
            UpDB.RunSql("select 名称,权限 from 员工用户组", Dr)
            YGZH_sum = -1
            Dim StrZGYH() As String = Nothing
            Dim StrZGQX() As String = Nothing
            While Dr.Read
                YGZH_sum += 1 : ReDim Preserve StrZGYH(YGZH_sum) : ReDim Preserve StrZGQX(YGZH_sum)
                StrZGYH(YGZH_sum) = CStr(Dr("名称"))
                StrZGQX(YGZH_sum) = OC_DbFiledVal_Ret_StrVal(Dr("权限"))
            End While
            For I = 0 To YGZH_sum
                ' Contains is a .NET check that Option Compare Text does not affect. The twelve
                ' tokens are removed and ':管理商品辅助信息:' is appended. Once ':管理商品产地:' is gone, the
                ' group no longer matches on a later run. Example: ':管理商品产地::管理商品品牌::销售:' becomes
                ' ':销售::管理商品辅助信息:'.
                If StrZGQX(I).Contains("管理商品产地") = True Then
                    StrZGQX(I) = StrZGQX(I).Replace(":管理商品产地:", "")
                    StrZGQX(I) = StrZGQX(I).Replace(":管理商品品牌:", "")
                    StrZGQX(I) = StrZGQX(I).Replace(":管理商品单位:", "")
                    StrZGQX(I) = StrZGQX(I).Replace(":管理商品货架号:", "")
                    StrZGQX(I) = StrZGQX(I).Replace(":管理商品其它属性:", "")
                    StrZGQX(I) = StrZGQX(I).Replace(":管理业务单据的备注:", "")
                    StrZGQX(I) = StrZGQX(I).Replace(":管理发货方式:", "")
                    StrZGQX(I) = StrZGQX(I).Replace(":管理货款结算方式:", "")
                    StrZGQX(I) = StrZGQX(I).Replace(":管理经营范围:", "")
                    StrZGQX(I) = StrZGQX(I).Replace(":管理信用等级:", "")
                    StrZGQX(I) = StrZGQX(I).Replace(":管理颜色尺码:", "")
                    StrZGQX(I) = StrZGQX(I).Replace(":管理商品季节:", "")
                    StrZGQX(I) += ":管理商品辅助信息:"
                    UpDB.RunSql("update 员工用户组 set 权限='" & StrZGQX(I).Replace("'", "''") & "' where 名称='" & StrZGYH(I).Replace("'", "''") & "'")
                End If
            Next I

            ' Gives every employee ':所有仓库::所有门店:', the same two tokens that Must_Update strips
            ' from group permissions; Access gets ntext because nvarchar(2000) is used elsewhere.
            If UpDB.DB_Field_Check_exist("员工信息", "门店仓库权限") = False Then
                Select Case Dbtype
                    Case "access"
                        UpDB.DB_field_add("员工信息", "门店仓库权限", "ntext NULL")
                    Case Else
                        UpDB.DB_field_add("员工信息", "门店仓库权限", "nvarchar(2000) NULL")
                End Select
                UpDB.RunSql("update 员工信息 set 门店仓库权限=':所有仓库::所有门店:' ")
            End If
            ' Called with UpDB, so it works on the connection being upgraded. It must stay after
            ' the spcmz and spysz tables are created, or its
            ' default group rows cannot be inserted.
            Must_Update(UpDB)
            ' Suppliers, customers and members each get 门店名称 backfilled with '所有门店' when the
            ' column is first added.
            If UpDB.DB_Field_Check_exist("供应商信息", "门店名称") = False Then
                UpDB.DB_field_add("供应商信息", "门店名称", "nvarchar(255) NULL")
                UpDB.RunSql("update 供应商信息 set 门店名称='所有门店'")
            End If
            If UpDB.DB_Field_Check_exist("客户信息", "门店名称") = False Then
                UpDB.DB_field_add("客户信息", "门店名称", "nvarchar(255) NULL")
                UpDB.RunSql("update 客户信息 set 门店名称='所有门店'")
            End If
            If UpDB.DB_Field_Check_exist("会员信息", "门店名称") = False Then
                UpDB.DB_field_add("会员信息", "门店名称", "nvarchar(255) NULL")
                UpDB.RunSql("update 会员信息 set 门店名称='所有门店'")
            End If
            ' Only 微信会员 is checked, but both columns are added together, with 微信会员 set to '否' and
            ' 微信openid set to empty.
            If UpDB.DB_Field_Check_exist("会员信息", "微信会员") = False Then
                UpDB.DB_field_add("会员信息", "微信会员", "nvarchar(255) NULL")
                UpDB.DB_field_add("会员信息", "微信openid", "nvarchar(255) NULL")
                UpDB.RunSql("update 会员信息 set 微信会员='否',微信openid=''")
            End If
            ' Has no id column; sum reaches 2. token uses ntext on Access and nvarchar(1000)
            ' elsewhere.
            If UpDB.DB_Table_Check_exist("wx_token") = False Then
                Dim sum As Integer = 0
                Dim NewFiled_name() As String, NewFiled_Prop() As String
                sum += 1 : ReDim Preserve NewFiled_name(sum) : NewFiled_name(sum) = "token"
                Select Case Dbtype
                    Case "access"
                        ReDim Preserve NewFiled_Prop(sum) : NewFiled_Prop(sum) = "ntext NULL"
                    Case Else
                        ReDim Preserve NewFiled_Prop(sum) : NewFiled_Prop(sum) = "nvarchar(1000) NULL"
                End Select
                sum += 1 : ReDim Preserve NewFiled_name(sum) : NewFiled_name(sum) = "accessexpires"
                ReDim Preserve NewFiled_Prop(sum) : NewFiled_Prop(sum) = "nvarchar(255) NULL"

                NewFiled_name(0) = sum.ToString
                UpDB.DB_Table_add("wx_token", NewFiled_name, NewFiled_Prop)
            End If
            If Not IsNothing(Dr) Then Dr.Close()
            If UpDB.DB_Field_Check_exist("会员信息", "推荐人") = False Then
                UpDB.DB_field_add("会员信息", "推荐人", "nvarchar(255) NULL")
                UpDB.RunSql("update 会员信息 set 推荐人=''")
            End If
            If Not IsNothing(Dr) Then Dr.Close()

            ' HD_Sort_re_creat runs only in the pass that adds 参加顺序, after every activity's order
            ' has been set to 0.
            If UpDB.DB_Field_Check_exist("零售活动", "参加顺序") = False Then
                UpDB.DB_field_add("零售活动", "参加顺序", "numeric(20,6) default 0")
                UpDB.RunSql("update 零售活动 set 参加顺序=0")
                Call HD_Sort_re_creat()
            End If

            If Not IsNothing(Dr) Then Dr.Close()
            ' One check guards both columns. Both are backfilled with '::所有门店::', a different form
            ' from the '所有门店' used for suppliers, customers and members.
            If UpDB.DB_Field_Check_exist("赠券活动", "活动门店名称") = False Then
                Select Case Dbtype
                    Case "access"
                        UpDB.DB_field_add("赠券活动", "活动门店名称", "ntext NULL")
                        UpDB.DB_field_add("赠券活动", "消费门店名称", "ntext NULL")
                    Case Else
                        UpDB.DB_field_add("赠券活动", "活动门店名称", "nvarchar(3000) NULL")
                        UpDB.DB_field_add("赠券活动", "消费门店名称", "nvarchar(3000) NULL")
                End Select

                UpDB.RunSql("update 赠券活动 set 活动门店名称='::所有门店::',消费门店名称='::所有门店::'")
            End If

            If Not IsNothing(Dr) Then Dr.Close()

            If UpDB.DB_Field_Check_exist("代金券", "消费门店名称") = False Then
                Select Case Dbtype
                    Case "access"
                        UpDB.DB_field_add("代金券", "消费门店名称", "ntext NULL")
                    Case Else
                        UpDB.DB_field_add("代金券", "消费门店名称", "nvarchar(3000) NULL")
                End Select

                UpDB.RunSql("update 代金券 set  消费门店名称='::所有门店::'")
            End If
            If Not IsNothing(Dr) Then Dr.Close()

            ' The backfill uses the literal false to match the bit column's default.
            If UpDB.DB_Field_Check_exist("赠券活动", "折扣商品不能赠送") = False Then
                UpDB.DB_field_add("赠券活动", "折扣商品不能赠送", "bit DEFAULT false") '2016.7.31
                UpDB.RunSql("update 赠券活动 set 折扣商品不能赠送=false")
            End If
        Catch ex As Exception
            ' Because each block checks first, a rerun after a failure repeats only blocks whose
            ' table or column is still missing. A backfill whose column was already added is not
            ' repeated.
            MessageBox.Show("升级主数据库失败！" & vbCrLf & ex.Message)
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
            ' Closes the progress form on every path, including after an error.
            FRM户部况.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Uses its own MyDB on the system .mdb. If the file is missing or OpenDb returns False, it
    ''' returns without a message.
    ''' </summary>
    Public Sub DbUpdate_Sys()
        Dim FRM户部况 As New FrmDbUpdate
        Try
            FRM户部况.Show()
            System.Windows.Forms.Application.DoEvents()
            Dim StrMdbPath As String = ""
            StrMdbPath = Sys_Mdb_PathFilename
            If System.IO.File.Exists(StrMdbPath) = True Then
                Dim UpDB As New MyDB
                If UpDB.OpenDb("access", StrMdbPath, "admin", Mdb_Pass, "") = True Then
                    Dim Dr As OleDb.OleDbDataReader = Nothing
                    Try
                        If Not IsNothing(Dr) Then Dr.Close()
                        ' Each 表格格式 row is inserted only when its 名称 is absent. Numeric columns
                        ' use format 'LOA_Str_dj_xsd' with right alignment; text columns use an
                        ' empty format.
                        UpDB.RunSql("select * from 表格格式 where 名称='吊牌价'", Dr)
                        If Dr.HasRows = False Then
                            If Not IsNothing(Dr) Then Dr.Close()
                            UpDB.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('吊牌价','右','LOA_Str_dj_xsd',80)")
                        End If
                        If Not IsNothing(Dr) Then Dr.Close()
                        UpDB.RunSql("select * from 表格格式 where 名称='助记码'", Dr)
                        If Dr.HasRows = False Then
                            If Not IsNothing(Dr) Then Dr.Close()
                            UpDB.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('助记码','左','',100)")
                        End If


                        If Not IsNothing(Dr) Then Dr.Close()
                        UpDB.RunSql("select * from 表格格式 where 名称='所属门店'", Dr)
                        If Dr.HasRows = False Then
                            If Not IsNothing(Dr) Then Dr.Close()
                            UpDB.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('所属门店','中','',100)")
                        End If

                        ' Only values still at the old defaults, 35 for height and 100 for width,
                        ' are changed, so user-set sizes are kept and a rerun changes nothing.
                        UpDB.RunSql("update 新系统信息 set 值='50' where 参数名='前台零售功能按钮高度' and 值 = '35'")
                        UpDB.RunSql("update 新系统信息 set 值='70' where 参数名='前台零售功能按钮宽度' and 值 = '100'")


                        If Not IsNothing(Dr) Then Dr.Close()
                        UpDB.RunSql("select * from 表格格式 where 名称='款式编码'", Dr)
                        If Dr.HasRows = False Then
                            If Not IsNothing(Dr) Then Dr.Close()
                            UpDB.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('款式编码','左','',100)")
                        End If

                        If Not IsNothing(Dr) Then Dr.Close()
                        UpDB.RunSql("select * from 表格格式 where 名称='从预收款中扣除'", Dr)
                        If Dr.HasRows = False Then
                            If Not IsNothing(Dr) Then Dr.Close()
                            UpDB.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('从预收款中扣除','右','LOA_Str_dj_xsd',90)")
                        End If

                        If Not IsNothing(Dr) Then Dr.Close()
                        UpDB.RunSql("select * from 表格格式 where 名称='从预付款中扣除'", Dr)
                        If Dr.HasRows = False Then
                            If Not IsNothing(Dr) Then Dr.Close()
                            UpDB.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('从预付款中扣除','右','LOA_Str_dj_xsd',90)")
                        End If


                    Catch ex As Exception
                        ' Because the inner error is caught here, execution still reaches
                        ' UpDB.Close.
                        MessageBox.Show("更新" & StrMdbPath & "失败！" & vbCrLf & ex.Message)
                    Finally
                        If Not IsNothing(Dr) Then Dr.Close()
                    End Try
                    UpDB.Close()
                End If
            End If
        Catch ex As Exception
            ' Covers showing the form, reading the path, opening the database and closing it.
            MessageBox.Show("close err" & ex.Message)
        Finally
            FRM户部况.Close()
        End Try
    End Sub

End Module
