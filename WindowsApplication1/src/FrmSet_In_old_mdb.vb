Option Compare Text
Imports WindowsApplication1.MyDB
Imports System.Data.OleDb

Imports WindowsApplication1.Class_KH
Imports WindowsApplication1.Class_SP
Imports WindowsApplication1.Mdl_填充
Imports WindowsApplication1.Mdl_nativ_win32
Imports WindowsApplication1.MyRunTimes.Mdl_加密
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工
Imports WindowsApplication1.MyVal.Mdl_全局常量
Imports WindowsApplication1.Mdb_Bak
''' <summary>
''' Imports a legacy database, either an Access file or a SQL Server database reached through OLE
''' DB, into the current database CNmain, and shows step-by-step progress in a grid.
''' btnStartIn_Click drives the whole run. It refuses to start while the new product table has rows,
''' tests the chosen source, opens it as a MyDB and checks that it has the expected customer column.
''' It then calls the IN_* importers in a fixed order and stops at the first one that returns False.
''' Each importer clears its target table, reads a count from the old database to fill the 总数 column
''' of a new row in the shared table dt, and advances that row's 进度 value as it copies records.
''' After a full run a first-run settings form is shown modally.
''' </summary>
Public Class FrmSet_In_old_mdb
    '兼容的旧程序的最高版本号，用于导入旧版数据库时，进行合法检测。
    '在本程序VER408后，将其改为2.56
    Private OldProgramBestNewVer As String = "2.56"

    ''' <summary>
    ''' Progress table bound to dgv in the Load handler; each import step appends one row holding a
    ''' step name, the expected record count and a running count, and the steps always update the
    ''' last row of the grid.
    ''' </summary>
    Private dt As New DataTable
    ''' <summary>
    ''' Row holder shared by all import steps; each step points it at the new progress row it builds
    ''' before appending that row to dt.
    ''' </summary>
    Private dr As DataRow
    ''' <summary>
    ''' Sets the icon after designer setup, then checks the user's right to the 系统设置 area; when
    ''' OC_Check_Ygqx returns False, Close is called from inside the constructor.
    ''' </summary>
    Sub New()
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)

        If OC_Check_Ygqx("系统设置", True, "") = False Then
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Defines the three progress columns before binding, so the grid creates matching columns that
    ''' can then be sized and made read-only by name.
    ''' </summary>
    Private Sub FrmSet_Upoldmdb_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dt.Columns.Add("项目", GetType(String))
        dt.Columns.Add("总数", GetType(Integer))
        dt.Columns.Add("进度", GetType(Integer))
        dgv.DataSource = dt
        dgv.Columns.Item("项目").Width = 200
        dgv.Columns.Item("总数").Width = 150
        dgv.Columns.Item("进度").Width = 150
        dgv.Columns.Item("项目").ReadOnly = True
        dgv.Columns.Item("总数").ReadOnly = True
        dgv.Columns.Item("进度").ReadOnly = True

        ' The backup button is offered only when the current database type is access.
        If LOC_Str_DbType = "access" Then
            BtnBak.Visible = True
        Else
            BtnBak.Visible = False
        End If
        ' A True result, which also comes back when the check query fails, keeps the clear-all
        ' button active; an empty product table hides the backup button, disables clearing and
        ' relabels the button to show there is nothing to clear.
        If Check_Have_Data_Flag() = False Then
            BtnBak.Visible = False
            BtnCls_All_Data.Enabled = False
            BtnCls_All_Data.Text = "无数据，已清空"
        Else
            BtnCls_All_Data.Visible = True
            BtnCls_All_Data.Text = "点击清空所有数据"
        End If
    End Sub


    ''' <summary>
    ''' Lets the user pick the legacy file, starting in the folder already typed in TxtDbPath; the
    ''' first filter shows only the two expected file names, the main database or its backup.
    ''' </summary>
    Private Sub BtnSelectFile_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelectFile.Click
        Dim openFileDlg As New OpenFileDialog
        openFileDlg.InitialDirectory = TxtDbPath.Text
        openFileDlg.Filter = "主数据库文件、备份文件|wjjxc.mdb;wjjxc.bak|所有文件|*.*"
        openFileDlg.FilterIndex = 1
        '对话框返回值为1，符合条件 
        Dim nOpenNose As Integer = openFileDlg.ShowDialog()
        openFileDlg.Dispose()
        ' ShowDialog returns DialogResult.OK, whose value is 1, when the user confirms; any other
        ' result leaves the path box unchanged.
        If nOpenNose = 1 Then
            '获得用户所选择的文件 
            TxtDbPath.Text = openFileDlg.FileName

        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Only tests whether the typed Access path can be opened through Test_Link_Mdb; nothing is
    ''' opened for import here.
    ''' </summary>
    Private Sub Btntestmdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btntestmdb.Click
        If Test_Link_Mdb(TxtDbPath.Text) = True Then
            MessageBox.Show("打开成功！", "成功", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("打开失败！", "失败", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' Probes the opened legacy database by reading the 总金额 column of 客户信息. If the table or column
    ''' is absent the query throws, the user is told to upgrade the legacy program past
    ''' OldProgramBestNewVer first, and False stops the import. Any reader opened is closed in
    ''' Finally whatever the outcome.
    ''' </summary>
    Private Function Check_OldDB(ByVal olddb As MyDB) As Boolean
        Dim rs As OleDbDataReader = Nothing
        Try

            Dim sqlstr As String

            sqlstr = "select top 1 总金额 from 客户信息 "
            olddb.RunSql(sqlstr, rs)

            Return True
        Catch ex As Exception
            MessageBox.Show("当前选中的旧版数据库有误，请先将旧版软件升级到高于" + OldProgramBestNewVer + "的版本，再进行导入！")
            Return False
        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Reports whether the current database already holds products by asking for at most one 商品编号
    ''' from 新商品信息 and returning the reader's HasRows.
    ''' </summary>
    Private Function Check_Have_Data_Flag() As Boolean
        Dim rs As OleDbDataReader = Nothing
        Try
            Dim sqlstr As String

            sqlstr = "select top 1 商品编号 from 新商品信息 "
            CNmain.RunSql(sqlstr, rs)
            Return rs.HasRows

        Catch ex As Exception
            '可能是商品信息表里没有数据，所以语句执行有错误,导致导入会员就一直不能第二次执行。所以这里要屏蔽
            MessageBox.Show("检测数据失败！" & vbCrLf & ex.Message)
            ' Returning True on a failed query makes btnStartIn_Click refuse to import and keeps
            ' the clear-all button enabled in Load, so a broken check leans toward not importing.
            Return True
        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Runs the whole import. Before the confirmation prompt it only checks: existing data in the
    ''' target, then a test connection to the Access file or SQL Server chosen by optmdb. After
    ''' confirmation the legacy database is opened with the matching provider settings, validated,
    ''' and the importers run in sequence; each importer shows its own error and returns False, so a
    ''' failure simply ends the run.
    ''' </summary>
    Private Sub btnStartIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartIn.Click

        Dim rs As OleDbDataReader = Nothing
        Dim olddb As New MyDB
        Try

            If Check_Have_Data_Flag() = True Then
                MessageBox.Show("当前数据库里已经有数据了，不能再导入！" & vbCrLf & "您可以使用工具菜单下的【清空所有数据】功能清除之后再导入")
                Exit Sub
            End If
            ' The radio button decides both which connection test runs here and which OpenDb
            ' arguments are used below, so the two branches must stay paired.
            If optmdb.Checked = True Then
                If Test_Link_Mdb(TxtDbPath.Text) = False Then
                    MessageBox.Show("打开mdb数据库失败！", "失败", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Else
                If Test_Link_SQL(TxtSQLServerName.Text, TxtSQLDBname.Text, TxtSQLUsername.Text, TxtSQLPassword.Text) = False Then
                    MessageBox.Show("SQL数据库连接失败！", "失败", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If

            If System.Windows.Forms.MessageBox.Show("您确认现在开始导入吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then
                Exit Sub
            End If

            If optmdb.Checked = True Then
                ' Access files are opened as user admin with the shared Mdb_Pass password; the SQL
                ' Server branch passes database, user, password and server name in the order
                ' OpenDb takes them.
                olddb.OpenDb("access", TxtDbPath.Text, "admin", Mdb_Pass, "")
            Else
                olddb.OpenDb("sqlserveroledb", TxtSQLDBname.Text, TxtSQLUsername.Text, TxtSQLPassword.Text, TxtSQLServerName.Text)
            End If

            If Check_OldDB(olddb) = False Then
                Exit Sub
            End If
            ' The wait cursor and disabled start button are set only after validation has passed;
            ' the Finally block restores both on every exit, including the early Exit Sub returns
            ' after a failed importer.
            Me.Cursor = Cursors.WaitCursor
            btnStartIn.Enabled = False

            ' Clears the 期初建帐 flag in memory and writes it to the system settings before any data
            ' is copied.
            LOA_Int_qcjz_flag = 0
            write_sysinfo_simp_para("期初建帐", CStr(LOA_Int_qcjz_flag))
            '开始导入类别信息
            If IN_LB(olddb) = False Then
                Exit Sub
            End If
            ' SysVal_read is called with the matching section name after categories, settlement
            ' methods and warehouses are imported, each time before the next importer runs.
            SysVal_read("商品")
            If IN_jsfs(olddb) = False Then
                Exit Sub
            End If
            SysVal_read("结算方式")
            If IN_ck(olddb) = False Then
                Exit Sub
            End If
            SysVal_read("仓库")
            ' IN_LB empties the whole 类别 table, and IN_sp then writes its brand rows into that
            ' table, so running IN_sp first would lose the brands.
            If IN_sp(olddb) = False Then
                Exit Sub
            End If
            If IN_kh(olddb) = False Then
                Exit Sub
            End If

            If IN_gys(olddb) = False Then
                Exit Sub
            End If

            If IN_hy(olddb) = False Then
                Exit Sub
            End If
            ' Settlement methods are imported a second time; IN_jsfs clears 结算方式 first, so the
            ' table ends with one copy of the old rows.
            If IN_jsfs(olddb) = False Then
                Exit Sub
            End If
            Me.Cursor = Cursors.Default


            ' On success a first-run settings form is shown modally with Close_Exit_System_Flag
            ' set and a caption telling the user the system will stop once the settings are done;
            ' this form's Finally block still runs afterwards.
            Dim frmcfcs As New FrmFirstRun
            frmcfcs.Close_Exit_System_Flag = True
            frmcfcs.Text = "数据导入成功，请设置下面项目，完成后系统将自动终止，请重新进入！"
            frmcfcs.ShowDialog()

            Exit Sub
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("导入操作失败！" & vbCrLf & ex.Message)
        Finally
            ' Runs on every exit path, including Exit Sub, so the legacy connection is closed and
            ' the start button is enabled again for another attempt.
            If Not IsNothing(rs) Then
                rs.Close()
            End If
            Me.Cursor = Cursors.Default
            btnStartIn.Enabled = True
            If Not IsNothing(olddb) Then
                olddb.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the brand, colour and size lists, then the per-warehouse stock rows, then one
    ''' product per stock line. The legacy model number is kept as Khao, while the new product code
    ''' joins the model number with the colour and size codes, so one model becomes several
    ''' products. Any exception shows a message and returns False.
    ''' </summary>
    Private Function IN_sp(ByVal olddb As MyDB) As Boolean
        Dim spcount As Integer
        Dim rs As OleDbDataReader = Nothing
        Dim rs2 As OleDbDataReader = Nothing
        Dim rs3 As OleDbDataReader = Nothing


        spcount = 0
        Dim lbsql As String = ""

        Try
            Dim SP As New Class_SP
            ' The brand list always starts with the placeholder 无 at index 0, and each distinct
            ' non-empty brand from the old products is appended after it.
            ReDim SysVal_Pp_name(0)
            SysVal_Pp_name(0) = "无"
            If Not IsNothing(rs) Then
                rs.Close()
            End If
            olddb.RunSql("select distinct 品牌  from 商品信息 where 品牌<>''", rs)
            While rs.Read
                ReDim Preserve SysVal_Pp_name(SysVal_Pp_name.GetUpperBound(0) + 1)
                SysVal_Pp_name(SysVal_Pp_name.GetUpperBound(0)) = rs("品牌").ToString
            End While
            ' Existing brand rows in 类别 are removed before rewriting, and each brand's array index
            ' becomes its 顺序, so 无 gets 0.
            CNmain.RunSql("delete * from 类别 where 项目='商品品牌'")
            For i1 As Integer = 0 To SysVal_Pp_name.GetUpperBound(0)
                CNmain.RunSql("insert into 类别 (项目,顺序,类别,类别层次) values ('商品品牌'," & CStr(i1) & ",'" & SqlText(SysVal_Pp_name(i1)) & "',1)")
            Next


            If Not IsNothing(rs) Then
                rs.Close()
            End If
            ' Only colours that still have non-zero stock in fz仓库 are collected. Each one is
            ' compared by name with every entry already in SysVal_Ys_Info, and only an unmatched
            ' colour is appended, with its name used as both code and name. If the array holds A
            ' and the stock has A and B, only B is added.
            olddb.RunSql("select distinct 颜色  from fz仓库  where 数量<>0 and 颜色<>''", rs)
            While rs.Read
                Dim flag_exist As Boolean = False
                For i1 As Integer = 0 To SysVal_Ys_Info.GetUpperBound(0)
                    If SysVal_Ys_Info(i1).mc = rs("颜色").ToString Then
                        flag_exist = True
                    Else
                    End If
                Next

                If flag_exist = False Then
                    ReDim Preserve SysVal_Ys_Info(SysVal_Ys_Info.GetUpperBound(0) + 1)
                    SysVal_Ys_Info(SysVal_Ys_Info.GetUpperBound(0)).bh = rs("颜色").ToString
                    SysVal_Ys_Info(SysVal_Ys_Info.GetUpperBound(0)).mc = rs("颜色").ToString
                End If
            End While
            If Not IsNothing(rs) Then
                rs.Close()
            End If
            ' Sizes are merged into SysVal_Cm_Info with the same name comparison used for colours.
            olddb.RunSql("select distinct 尺码  from fz仓库  where 数量<>0 and 尺码<>''", rs)
            While rs.Read
                Dim flag_exist As Boolean = False
                For i1 As Integer = 0 To SysVal_Cm_Info.GetUpperBound(0)
                    If SysVal_Cm_Info(i1).mc = rs("尺码").ToString Then
                        flag_exist = True
                    Else
                    End If
                Next
                If flag_exist = False Then
                    ReDim Preserve SysVal_Cm_Info(SysVal_Cm_Info.GetUpperBound(0) + 1)
                    SysVal_Cm_Info(SysVal_Cm_Info.GetUpperBound(0)).bh = rs("尺码").ToString
                    SysVal_Cm_Info(SysVal_Cm_Info.GetUpperBound(0)).mc = rs("尺码").ToString
                End If
            End While
            ' Both lists are written back in full after clearing, with each entry's array index as
            ' its 顺序, so the table order matches the in-memory order.
            CNmain.RunSql("delete * from 颜色尺码表 where 项目='颜色' ")

            For i1 As Integer = 0 To SysVal_Ys_Info.GetUpperBound(0)
                CNmain.RunSql("insert into 颜色尺码表 (项目,顺序,编号,名称) values ('颜色'," & CStr(i1) & ",'" & SqlText(SysVal_Ys_Info(i1).bh) & "','" & SqlText(SysVal_Ys_Info(i1).mc) & "')")

            Next
            CNmain.RunSql("delete * from 颜色尺码表 where 项目='尺码'")
            For i1 As Integer = 0 To SysVal_Cm_Info.GetUpperBound(0)
                CNmain.RunSql("insert into 颜色尺码表 (项目,顺序,编号,名称) values ('尺码'," & CStr(i1) & ",'" & SqlText(SysVal_Cm_Info(i1).bh) & "','" & SqlText(SysVal_Cm_Info(i1).mc) & "')")

            Next

            Dim shplb() As String = Nothing
            Dim shpys() As String = Nothing
            Dim shpcm() As String = Nothing
            Dim shpys_bh() As String = Nothing
            Dim shpcm_bh() As String = Nothing
            Dim Modcode() As String = Nothing


            Dim kcsl() As Decimal = Nothing

            ' Starts at -1 so the first stock line lands at index 0; after the loop kccount + 1 is
            ' the number of lines read, e.g. three lines leave kccount at 2 and a total of 3.
            Dim kccount As Integer = -1
            If Not IsNothing(rs) Then
                rs.Close()
            End If
            ' The count query only sizes the progress row; the reader is closed before the detail
            ' query reuses rs.
            olddb.RunSql("select  count(商品编号) as recnum from fz仓库  where 数量<>0 ", rs)
            rs.Read()

            dr = dt.NewRow
            dr("项目") = "读取颜色尺码库存"
            dr("总数") = OC_DbFiledVal_Ret_IntegetVal(rs("recnum"))
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)
            spcount = 0
            If Not IsNothing(rs) Then
                rs.Close()
            End If
            ' One pass over the non-zero stock lines fills parallel arrays indexed by kccount:
            ' model number, colour and size text, their codes, the combined product code and the
            ' quantity. Each line is also written at once to wj仓库 under the combined code for its
            ' warehouse.
            olddb.RunSql("select  商品编号,仓库,颜色,尺码,数量 from fz仓库  where 数量<>0 ", rs)
            While rs.Read
                spcount += 1
                dgv.Rows(dgv.Rows.Count - 1).Cells.Item("进度").Value = spcount
                ' Yields to the message loop once every 50 rows. At 100 the quotient 2 equals its
                ' Int, but at 101 the quotient 2.02 does not, so the grid repaints without calling
                ' DoEvents on each row.
                If spcount / 50 = Int(spcount / 50) Then
                    Application.DoEvents()
                End If
                kccount += 1
                ReDim Preserve Modcode(kccount)
                Modcode(kccount) = rs("商品编号").ToString
                ReDim Preserve shpys(kccount)
                shpys(kccount) = rs("颜色").ToString
                ReDim Preserve shpys_bh(kccount)
                shpys_bh(kccount) = GetYs_bh(rs("颜色").ToString)
                ReDim Preserve shpcm(kccount)
                shpcm(kccount) = rs("尺码").ToString
                ReDim Preserve shpcm_bh(kccount)
                shpcm_bh(kccount) = GetCm_bh(rs("尺码").ToString)
                ReDim Preserve shplb(kccount)
                ' The new product code is the model number followed by the codes from GetYs_bh and
                ' GetCm_bh, e.g. model A01 with codes R and L gives A01RL.
                shplb(kccount) = Modcode(kccount) & shpys_bh(kccount) & shpcm_bh(kccount)
                ReDim Preserve kcsl(kccount)
                kcsl(kccount) = 0
                ' Quantities are carried over only when chkKcsl is ticked; otherwise every stock
                ' row and product is created with 0.
                If chkKcsl.Checked = True Then
                    kcsl(kccount) = OC_DbFiledVal_Ret_DecimalVal(rs("数量"))
                End If

                Dim sqlstr As String
                sqlstr = "insert into wj仓库 (商品编号,仓库,数量) values('" & SqlText(shplb(kccount)) & "','" & SqlText(rs("仓库")) & "'," & kcsl(kccount) & ")"
                CNmain.RunSql(sqlstr)

            End While

            ' The product step's total is the number of stock lines collected, not the number of
            ' old products, because each line becomes its own product.
            dr = dt.NewRow
            dr("项目") = "导入商品"
            dr("总数") = kccount + 1

            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            spcount = 0
            ' Walks the arrays by index, so Modcode, shplb, shpys, shpcm and kcsl at i1 all
            ' describe the same stock line read earlier.
            For i1 As Integer = 0 To kccount
                spcount += 1
                dgv.Rows(dgv.Rows.Count - 1).Cells.Item("进度").Value = spcount
                If spcount / 50 = Int(spcount / 50) Then
                    Application.DoEvents()
                End If
                If Not IsNothing(rs) Then
                    rs.Close()
                End If

                lbsql = "select 类别编号,类别 from 类别 where 项目='商品'"
                ' Looks up the old product for this line's model number, resolving its category
                ' name through a left join; a product whose category is missing still returns a
                ' row, with an empty name.
                olddb.RunSql("select  sp.*,lb.类别 as 类别名称 from 商品信息 sp left join (" & lbsql & ") lb on sp.类别=lb.类别编号 where sp.商品编号='" & SqlText(Modcode(i1)) & "'", rs)

                ' A model number with no product row, or with no 商品数量 row below, is skipped
                ' through loopend without creating a product, though its wj仓库 row was already
                ' written.
                If rs.HasRows = False Then
                    GoTo loopend
                End If
                rs.Read()

                If Not IsNothing(rs2) Then
                    rs2.Close()
                End If
                olddb.RunSql("select * from 商品数量 where 商品编号='" & SqlText(Modcode(i1)) & "'", rs2)
                If rs2.HasRows = False Then
                    GoTo loopend
                End If

                rs2.Read()
                ' SP_Init resets Spxx before each line so no field carries over from the previous
                ' product. The record mixes descriptive fields from 商品信息 with prices, unit and
                ' stock limits from 商品数量.
                SP.SP_Init(SP.Spxx)
                SP.Spxx.Spbh = shplb(i1)
                SP.Spxx.Khao = Modcode(i1)
                SP.Spxx.Spmc = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("商品名称")))
                SP.Spxx.Txm = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("条形码")))
                SP.Spxx.Lb = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("类别名称")))
                SP.Spxx.Ys = shpys(i1)
                SP.Spxx.Cm = shpcm(i1)
                SP.Spxx.Jj = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("季节")))
                SP.Spxx.Dw = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs2("单位1")))
                SP.Spxx.Cd = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("产地")))
                SP.Spxx.Pp = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("品牌")))

                SP.Spxx.Hjh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("货架号")))

                SP.Spxx.Lsj = OC_DbFiledVal_Ret_DecimalVal(rs2("零售价1"))
                ' Dpj is set equal to Lsj, the retail price read from 零售价1; no separate old column
                ' is read for it.
                SP.Spxx.Dpj = SP.Spxx.Lsj
                SP.Spxx.Hyj = OC_DbFiledVal_Ret_DecimalVal(rs2("批发价3"))
                SP.Spxx.Pfj = OC_DbFiledVal_Ret_DecimalVal(rs2("商品批发价"))
                SP.Spxx.Jhj = OC_DbFiledVal_Ret_DecimalVal(rs2("进货价1"))
                SP.Spxx.Lszk = OC_DbFiledVal_Ret_DecimalVal(rs2("零售折扣"))
                SP.Spxx.ZdLszk = OC_DbFiledVal_Ret_DecimalVal(rs2("批发价2"))
                SP.Spxx.Fdl = OC_DbFiledVal_Ret_DecimalVal(rs2("返点率"))
                ' These flags become True only when the old numeric value is exactly 1; any other
                ' value gives False.
                SP.Spxx.Jfsp_Flag = IIf(OC_DbFiledVal_Ret_DecimalVal(rs2("积分")) = 1, True, False)
                SP.Spxx.Stop_Flag = IIf(OC_DbFiledVal_Ret_DecimalVal(rs("停用")) = 1, True, False)
                SP.Spxx.Fdsp_Flag = IIf(OC_DbFiledVal_Ret_DecimalVal(rs("返点商品")) = 1, True, False)
                SP.Spxx.Tjsp_Flag = False
                SP.Spxx.KcXx = OC_DbFiledVal_Ret_DecimalVal(rs2("最低库存1"))
                SP.Spxx.KcSx = OC_DbFiledVal_Ret_DecimalVal(rs2("最高库存1"))
                SP.Spxx.Cbj = OC_DbFiledVal_Ret_DecimalVal(rs("加权平均价"))
                SP.Spxx.Zhjhj = OC_DbFiledVal_Ret_DecimalVal(rs("最后进货价"))
                ' Last purchase and sale dates and the running totals start empty or zero; this
                ' form copies no transaction history.
                SP.Spxx.Zhjhsj = ""
                SP.Spxx.Zhsalesj = ""
                SP.Spxx.TotalSaleSL = 0.0
                SP.Spxx.TotalJhSL = 0.0
                SP.Spxx.Pic_Path_Filename = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("图片路径")))

                SP.Spxx.SPjj = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("商品简介")))

                ' Kcsl takes the quantity captured for this stock line, which is already 0 when
                ' chkKcsl was not ticked.
                SP.Spxx.Kcsl = kcsl(i1)
                SP.Spxx.Qtsx = ""

                ' Storenamejg is reset to a single element with an empty Spbh before SP_Add is
                ' called.
                ReDim SP.Storenamejg(0)
                SP.Storenamejg(0).Spbh = ""

                SP.SP_Add("旧版导入", True)


' Jump target for skipped lines; the Next below moves on to the following index.
loopend:
            Next
            Return True
        Catch ex As Exception
            MessageBox.Show("导入商品信息失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            ' Closes whichever of the three readers are still open, whether the loop finished or
            ' threw.
            If Not IsNothing(rs) Then
                rs.Close()
            End If
            If Not IsNothing(rs2) Then
                rs2.Close()
            End If
            If Not IsNothing(rs3) Then
                rs3.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Replaces every customer in the current database with the legacy customers. A count query
    ''' sizes the progress row. One query then joins each customer with its category name and its
    ''' pricing row from 客户定价方式 through two left joins, so customers lacking either still come
    ''' through. Each row is mapped into Khxx and saved with KH_Add; the first False from KH_Add
    ''' ends the import with False.
    ''' </summary>
    Private Function IN_kh(ByVal olddb As MyDB) As Boolean
        Dim kh_count As Integer
        Dim rs As OleDbDataReader = Nothing

        kh_count = 0
        Try
            Dim SP As New Class_KH
            Dim sqlstr As String = ""
            CNmain.RunSql("delete * from 客户信息")
            olddb.RunSql("select count(*) as spnum from 客户信息 ", rs)
            rs.Read()
            dr = dt.NewRow
            dr("项目") = "导入客户"
            dr("总数") = rs("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)
            sqlstr = "select 类别编号,类别 from 类别 where 项目='客户'"

            ' The category subquery is nested inside the customer join, and that result is wrapped
            ' again to add the pricing columns, giving a single reader for the loop.
            sqlstr = "select kh.*,lb.类别 as 类别名称 from 客户信息 kh left join (" & sqlstr & ") lb on kh.类别=lb.类别编号   "
            sqlstr = "select   kh.*,jg.单价取值,jg.优先记忆 from (" & sqlstr & ") kh left join 客户定价方式 jg on kh.客户编号=jg.客户编号"
            If Not IsNothing(rs) Then
                rs.Close()
            End If
            olddb.RunSql(sqlstr, rs)
            While rs.Read


                kh_count += 1
                dgv.Rows(dgv.Rows.Count - 1).Cells.Item("进度").Value = kh_count
                If kh_count / 50 = Int(kh_count / 50) Then
                    Application.DoEvents()
                End If


                ' KH_Init clears Khxx before each customer so fields not set below do not keep the
                ' previous customer's values.
                SP.KH_Init(SP.Khxx)

                SP.Khxx.Khbh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("客户编号")))
                SP.Khxx.Khmc = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("客户")))
                SP.Khxx.Lb = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("类别名称")))
                SP.Khxx.Lxr(0).Xm = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("客户联系人")))
                SP.Khxx.Dh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("客户电话")))
                SP.Khxx.Sj = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("客户手机")))
                SP.Khxx.Cz = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("客户传真")))
                SP.Khxx.Email = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("客户email")))
                SP.Khxx.Http = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("客户http")))
                SP.Khxx.qq = ""
                SP.Khxx.Yb = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("客户邮编")))
                SP.Khxx.Dz = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("客户地址")))
                SP.Khxx.Khh0 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("客户开户行1")))
                SP.Khxx.Khh1 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("客户开户行2")))
                SP.Khxx.Khh2 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("客户开户行3")))
                SP.Khxx.Khh3 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("客户开户行4")))
                SP.Khxx.Zh0 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("客户帐号1")))
                SP.Khxx.Zh1 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("客户帐号2")))
                SP.Khxx.Zh2 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("客户帐号3")))
                SP.Khxx.Zh3 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("客户帐号4")))
                SP.Khxx.Sh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("客户税号")))
                SP.Khxx.Lsh = 1
                SP.Khxx.Bz = ""
                SP.Khxx.Jsfs = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("货款结算方式")))
                SP.Khxx.Fhfs = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("发货方式")))
                SP.Khxx.Jyfw = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("经营范围")))
                SP.Khxx.Xydj = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("信用等级")))
                ' With chkkhje ticked, the opening balance is what the customer still owes: total
                ' amount minus amounts received, prepaid and written off as rounding, e.g. 1000 -
                ' 600 - 100 - 0.5 = 299.5. Without it the balance starts at 0.
                If chkkhje.Checked = True Then
                    SP.Khxx.Zje = OC_DbFiledVal_Ret_DecimalVal(rs("总金额")) - OC_DbFiledVal_Ret_DecimalVal(rs("总收款")) - OC_DbFiledVal_Ret_DecimalVal(rs("总预收")) - OC_DbFiledVal_Ret_DecimalVal(rs("总去零"))
                Else
                    SP.Khxx.Zje = 0
                End If

                ' Received, prepaid and rounding totals are zeroed and the receivable Zyis is set
                ' to Zje, so the net carried into the new record equals the computed balance.
                SP.Khxx.Zsk = 0
                SP.Khxx.ZyUs = 0
                SP.Khxx.Zql = 0
                SP.Khxx.Zyis = SP.Khxx.Zje
                ' CInt rounds the old term to a whole number, with halves going to the nearest
                ' even value, so 2.5 becomes 2.
                SP.Khxx.Qkqx = CInt(OC_DbFiledVal_Ret_DecimalVal(rs("欠款期限")))
                SP.Khxx.Qksx = OC_DbFiledVal_Ret_DecimalVal(rs("欠款上限"))
                SP.Khxx.Dj_Val_type = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("单价取值")))
                SP.Khxx.Dj_Val_Yxjy = IIf(OC_DbFiledVal_Ret_DecimalVal(rs("优先记忆")) = 1, "是", "否")
                SP.Khxx.Dj_Val_type = "批发价"
                SP.Khxx.Dj_Val_Yxjy = "是"
                SP.Khxx.Stop_Flag = False
                If SP.KH_Add("旧版导入") = False Then
                    Return False
                End If

            End While
            Return True
        Catch ex As Exception
            MessageBox.Show("导入客户信息失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If

        End Try

    End Function

  
    ''' <summary>
    ''' Imports suppliers the same way customers are imported. The supplier table is emptied, each
    ''' legacy supplier is read with its category name and mapped into Gysxx, and Gys_Add saves it.
    ''' There is no pricing join here, and the first False from Gys_Add ends the import.
    ''' </summary>
    Private Function IN_gys(ByVal olddb As MyDB) As Boolean
        Dim gys_count As Integer
        Dim rs As OleDbDataReader = Nothing
        gys_count = 0

        Try
            Dim SP As New Class_GYS
            Dim sqlstr As String = ""


            CNmain.RunSql("delete * from 供应商信息")
            olddb.RunSql("select count(*) as spnum from 供应商信息 ", rs)
            rs.Read()
            dr = dt.NewRow
            dr("项目") = "导入供应商"
            dr("总数") = rs("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)


            sqlstr = "select 类别编号,类别 from 类别 where 项目='供应商'"

            sqlstr = "select kh.*,lb.类别 as 类别名称 from 供应商信息 kh left join (" & sqlstr & ") lb on kh.类别=lb.类别编号  "
            If Not IsNothing(rs) Then
                rs.Close()
            End If
            olddb.RunSql(sqlstr, rs)
            While rs.Read


                gys_count += 1
                dgv.Rows(dgv.Rows.Count - 1).Cells.Item("进度").Value = gys_count
                If gys_count / 50 = Int(gys_count / 50) Then
                    Application.DoEvents()
                End If


                ' GYS_Init resets Gysxx before each supplier so no value leaks from the previous
                ' one.
                SP.GYS_Init(SP.Gysxx)
                SP.Gysxx.gysbh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("供应商编号")))
                SP.Gysxx.gysmc = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("供应商")))
                SP.Gysxx.Lb = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("类别名称")))
                SP.Gysxx.Lxr(0).Xm = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("供应商联系人")))
                SP.Gysxx.Dh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("供应商电话")))
                SP.Gysxx.Sj = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("供应商手机")))
                SP.Gysxx.Cz = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("供应商传真")))
                SP.Gysxx.Email = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("供应商email")))
                SP.Gysxx.Http = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("供应商http")))
                SP.Gysxx.qq = ""
                SP.Gysxx.Yb = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("供应商邮编")))
                SP.Gysxx.Dz = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("供应商地址")))
                SP.Gysxx.Khh0 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("供应商开户行1")))
                SP.Gysxx.Khh1 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("供应商开户行2")))
                SP.Gysxx.Khh2 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("供应商开户行3")))
                SP.Gysxx.Khh3 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("供应商开户行4")))
                SP.Gysxx.Zh0 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("供应商帐号1")))
                SP.Gysxx.Zh1 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("供应商帐号2")))
                SP.Gysxx.Zh2 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("供应商帐号3")))
                SP.Gysxx.Zh3 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("供应商帐号4")))
                SP.Gysxx.Sh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("供应商税号")))
                SP.Gysxx.Lsh = 1
                SP.Gysxx.Bz = ""
                SP.Gysxx.Jsfs = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("货款结算方式")))
                SP.Gysxx.Fhfs = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("发货方式")))
                SP.Gysxx.Jyfw = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("经营范围")))
                SP.Gysxx.Xydj = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("信用等级")))
                ' With chkgysje ticked, the opening balance is the amount still owed to the
                ' supplier: total minus paid, prepaid and rounding, e.g. 800 - 500 - 50 - 0 = 250.
                ' Otherwise it is 0.
                If chkgysje.Checked = True Then

                        SP.Gysxx.Zje = OC_DbFiledVal_Ret_DecimalVal(rs("总金额")) - OC_DbFiledVal_Ret_DecimalVal(rs("总付款")) - OC_DbFiledVal_Ret_DecimalVal(rs("总预付")) - OC_DbFiledVal_Ret_DecimalVal(rs("总去零"))
                Else
                    SP.Gysxx.Zje = 0
                End If

                ' Paid, prepaid and rounding totals start at zero and the payable Zyif takes the
                ' whole balance.
                SP.Gysxx.Zfk = 0
                SP.Gysxx.Zyuf = 0
                SP.Gysxx.Zql = 0
                SP.Gysxx.Zyif = SP.Gysxx.Zje
                SP.Gysxx.Fkqx = CInt(OC_DbFiledVal_Ret_DecimalVal(rs("付款期限")))
                SP.Gysxx.Stop_Flag = False
                
                If SP.Gys_Add("旧版导入") = False Then
                    Return False
                End If
            End While
            Return True
        Catch ex As Exception
            MessageBox.Show("导入供应商信息失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If

        End Try

    End Function
    ''' <summary>
    ''' Replaces members and member types. Each legacy member is mapped into Hyxx and saved with
    ''' HY_Add. When the carried points or card balance are non-zero, a matching history row is
    ''' written directly to 会员积分表 or 会员充值记录表 so the new balance has a recorded source. After all
    ''' members, the member type table is cleared and refilled with name and discount.
    ''' </summary>
    Private Function IN_hy(ByVal olddb As MyDB) As Boolean
        Dim hy_count As Integer
        Dim rs As OleDbDataReader = Nothing
        hy_count = 0

        Try
            Dim SP As New Class_hy
            Dim sqlstr As String = ""
            Dim Hyqkz As Decimal

            CNmain.RunSql("delete * from 会员信息")
            olddb.RunSql("select count(*) as spnum from 会员信息 ", rs)
            rs.Read()
            dr = dt.NewRow
            dr("项目") = "导入会员"
            dr("总数") = rs("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)


            sqlstr = "select  * from 会员信息   "
            If Not IsNothing(rs) Then
                rs.Close()
            End If
            olddb.RunSql(sqlstr, rs)
            While rs.Read


                hy_count += 1
                dgv.Rows(dgv.Rows.Count - 1).Cells.Item("进度").Value = hy_count
                If hy_count / 50 = Int(hy_count / 50) Then
                    Application.DoEvents()
                End If

                SP.HY_Init(SP.Hyxx)
                SP.Hyxx.Hykh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("会员卡号")))
                SP.Hyxx.Xm = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("姓名")))
                ' CDec converts the discount text; an empty or non-numeric value throws, which
                ' ends the member import through the Catch below.
                SP.Hyxx.Zk = CDec(OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("折扣"))))

                SP.Hyxx.Zjh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("证件号")))
                ' A birth date equal to 1978-1-1 is treated as not set and leaves Sr_Disp as
                ' HY_Init left it; any other date is stored as yyyy-MM-dd text.
                If DateDiff(DateInterval.Day, OC_DbFiledVal_Ret_DateVal(rs("出生日期")), CDate("1978-1-1")) = 0 Then
                Else
                    SP.Hyxx.Sr_Disp = OC_DbFiledVal_Ret_DateVal(rs("出生日期")).ToString("yyyy-MM-dd")
                End If

                ' Year, month and day are parsed back from Sr_Disp, so they follow whatever that
                ' text holds.
                SP.Hyxx.Sr_Year = CDate(SP.Hyxx.Sr_Disp).Year
                SP.Hyxx.Sr_Month = CDate(SP.Hyxx.Sr_Disp).Month
                SP.Hyxx.Sr_Day = CDate(SP.Hyxx.Sr_Disp).Day
                SP.Hyxx.Dh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("联系电话")))
                SP.Hyxx.Sj = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("手机")))
                SP.Hyxx.Dz = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("联系地址")))

                SP.Hyxx.Email = ""
                SP.Hyxx.Qq = ""
                SP.Hyxx.Lb = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("会员类别")))
                ' A null password becomes an empty string; otherwise the stored value is passed
                ' through EDcode before saving.
                If IsDBNull(rs("卡密码")) = True Then

                    SP.Hyxx.Pass = ""
                Else
                    SP.Hyxx.Pass = EDcode(rs("卡密码"))
                End If

                SP.Hyxx.Stop_Flag = IIf(OC_DbFiledVal_Ret_DecimalVal(rs("停用")) = 1, True, False)
                SP.Hyxx.Noyh_Flag = IIf(OC_DbFiledVal_Ret_DecimalVal(rs("不享受优惠")) = 1, True, False)
                ' The card balance, like the points further down, is kept only when chkhyjfje is
                ' ticked.
                SP.Hyxx.Knye = OC_DbFiledVal_Ret_DecimalVal(rs("卡内余额"))
                If chkhyjfje.Checked = False Then
                    SP.Hyxx.Knye = 0
                End If
                SP.Hyxx.JE_LsWfQk = 0
                SP.Hyxx.JE_Allow_TzXf_Sx = IIf(OC_DbFiledVal_Ret_DecimalVal(rs("允许透支消费")) = 1, OC_DbFiledVal_Ret_DecimalVal(rs("透支金额")), False)
                SP.Hyxx.Bz = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(rs("备注")))
                SP.Hyxx.Creat_Rq = OC_DbFiledVal_Ret_DateVal(rs("建卡日期"))
                SP.Hyxx.Xfcs_AlreadyUse = IIf(OC_DbFiledVal_Ret_DecimalVal(rs("消费次数")) = 1, True, False)
                SP.Hyxx.NewSale_Rq = OC_DbFiledVal_Ret_DateVal(rs("最新消费日期"))


                SP.Hyxx.SaleTotalJe = OC_DbFiledVal_Ret_DecimalVal(rs("消费累计金额"))
                SP.Hyxx.MaxJe = OC_DbFiledVal_Ret_DecimalVal(rs("最高消费金额"))
                SP.Hyxx.FdspFdJe = OC_DbFiledVal_Ret_DecimalVal(rs("返点商品返点累计金额"))
                SP.Hyxx.FdspSaleJe = OC_DbFiledVal_Ret_DecimalVal(rs("返点商品消费累计金额"))
                ' Points carried over are earned minus used, e.g. 500 - 120 = 380; they are zeroed
                ' when chkhyjfje is not ticked.
                Hyqkz = OC_DbFiledVal_Ret_DecimalVal(rs("积分点数")) - OC_DbFiledVal_Ret_DecimalVal(rs("已用积分点数"))

                SP.Hyxx.Jfds = Hyqkz
                If chkhyjfje.Checked = False Then
                    SP.Hyxx.Jfds = 0
                End If

                SP.Hyxx.Xfcs_Flag = IIf(OC_DbFiledVal_Ret_DecimalVal(rs("设有消费次数")) = 1, True, False)
                SP.Hyxx.Xfcs = OC_DbFiledVal_Ret_IntegetVal(rs("允许消费次数"))

                SP.Hyxx.Xfsj_Flag = IIf(OC_DbFiledVal_Ret_DecimalVal(rs("设有消费时间")) = 1, True, False)
                SP.Hyxx.Xfsj_Start = OC_DbFiledVal_Ret_DateVal(rs("起始消费时间"))
                SP.Hyxx.Xfsj_End = OC_DbFiledVal_Ret_DateVal(rs("终止消费时间"))

                ' Pass_Check_Mode is set to Pass before HY_Add; a False from HY_Add stops the
                ' whole member import.
                SP.Hyxx.Pass_Check_Mode = SP.Hy_Pass_Check_Mode.Pass
                If SP.HY_Add("旧版导入") = False Then
                    Return False
                End If
                ' Writes one history row for the carried points, stamped with the current time,
                ' the AddJf business type and the current store and machine.
                If SP.Hyxx.Jfds <> 0 Then
                    '-- 生成会员的积分历史
                    Dim str1 As String = "insert into [会员积分表] (会员卡号,积分变化,日期,业务,门店名称,机器编号,备注)  values ("
                    Dim myMinDate As Date = OC_Min_Date
                    Dim tmpdate As Date
                    tmpdate = CDate(Now.ToString(OC_format_DateTime))
                    '-- 生成积分的历史明细
                    str1 = str1 & "'" & SqlText(SP.Hyxx.Hykh) & "',"
                    str1 = str1 & SP.Hyxx.Jfds & ",'"
                    str1 = str1 & tmpdate.ToString(OC_format_DateTime) & "','"
                    str1 = str1 & SP.Jf_Add_Dec_Ywlx.AddJf & "','"
                    str1 = str1 & OC_Curr_StoreName & "','"
                    str1 = str1 & OC_Curr_jqbh & "','旧版导入')"
                    CNmain.RunSql(str1.ToString)
                End If

                If SP.Hyxx.Knye <> 0 Then
                    '-- 生成会员的收款历史
                    SP.HYCZD.djbh = "CZ_旧版导入_" & SP.Hyxx.Hykh
                    SP.HYCZD.rq = CDate(Now.ToString(OC_format_DateTime))

                    SP.HYCZD.hykh = SP.Hyxx.Hykh
                    SP.HYCZD.Czje = SP.Hyxx.Knye
                    SP.HYCZD.Zsje = 0.0
                    SP.HYCZD.ye = SP.Hyxx.Knye
                    SP.HYCZD.jsr = OC_Curr_Gh
                    SP.HYCZD.zdr = OC_Curr_Gh
                    SP.HYCZD.bz = "旧版导入"
                    SP.HYCZD.StoreName = OC_Curr_StoreName
                    SP.HYCZD.Jqbh = OC_Curr_jqbh
                    Dim str1 As String = "insert into [会员充值记录表] ("
                    str1 = str1 & "[单据编号]"
                    str1 = str1 & ",[会员卡号]"
                    str1 = str1 & ",[备注]"
                    str1 = str1 & ",[日期]"
                    str1 = str1 & ",[金额]"
                    str1 = str1 & ",[结余]"
                    str1 = str1 & ",[经手人]"
                    str1 = str1 & ",[制单人]"
                    str1 = str1 & ",[门店名称]"
                    str1 = str1 & ",[机器编号]"
                    str1 = str1 & ")"
                    str1 = str1 & " values ("
                    str1 = str1 & "'" & SqlText(SP.HYCZD.djbh) & "'"
                    str1 = str1 & ",'" & SqlText(SP.HYCZD.hykh) & "'"
                    str1 = str1 & ",'" & SP.HYCZD.bz & "'"

                    str1 = str1 & ",###" & SP.HYCZD.rq.ToString(OC_format_DateTime) & "###"
                    ' The amount is Czje plus Zsje; with Zsje set to 0 above it equals the card
                    ' balance, as does the 结余 column.
                    str1 = str1 & "," & (SP.HYCZD.Czje + SP.HYCZD.Zsje)
                    str1 = str1 & "," & SP.HYCZD.ye
                    str1 = str1 & ",'" & SP.HYCZD.jsr & "'"
                    str1 = str1 & ",'" & SP.HYCZD.zdr & "'"

                    str1 = str1 & ",'" & SP.HYCZD.StoreName & "'"
                    str1 = str1 & ",'" & SP.HYCZD.Jqbh & "'"
                    str1 = str1 & ")"
                    CNmain.RunSql(str1)
                End If

            End While

            ' Member types are copied after the members, replacing the table with each old name
            ' and discount.
            CNmain.RunSql("delete * from 会员类别")
            sqlstr = "select * from 会员类别   "
            If Not IsNothing(rs) Then
                rs.Close()
            End If
            olddb.RunSql(sqlstr, rs)
            While rs.Read
                CNmain.RunSql("insert into 会员类别 (类别名称,折扣) values ('" & SqlText(rs("类别名称")) & "'," & OC_DbFiledVal_Ret_DecimalVal(rs("折扣")) & ")")
            End While
            Return True
        Catch ex As Exception
            MessageBox.Show("导入会员信息失败！" & vbCrLf & "请从网站 www.calvefen.com 下载升级包，进行升级！" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If

        End Try

    End Function
    ''' <summary>
    ''' Clears 类别 in the current database and refills it from five legacy tables. Rows of the old 类别
    ''' keep their own 项目, order and level, and a 项目 and 类别 pair already present in the new table is
    ''' not inserted twice. Units, origins, shelf numbers and remarks are then appended under fixed
    ''' 项目 values at level 1.
    ''' </summary>
    Private Function IN_LB(ByVal olddb As MyDB) As Boolean
        Dim rs As OleDbDataReader = Nothing
        Dim rs2 As OleDbDataReader = Nothing
        Dim i, hy_count As Integer


        hy_count = 0

        Try
            Dim SP As New Class_hy
            Dim sqlstr As String = ""


            CNmain.RunSql("delete * from 类别")
            olddb.RunSql("select count(*) as spnum from 类别 ", rs)
            rs.Read()
            dr = dt.NewRow
            dr("项目") = "导入类别"
            dr("总数") = rs("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)
            hy_count = 0
            sqlstr = "select * from 类别   "
            If Not IsNothing(rs) Then
                rs.Close()
            End If
            olddb.RunSql(sqlstr, rs)
            While rs.Read
                hy_count += 1
                dgv.Rows(dgv.Rows.Count - 1).Cells.Item("进度").Value = hy_count
                If hy_count / 50 = Int(hy_count / 50) Then
                    Application.DoEvents()
                End If
                If Not IsNothing(rs2) Then
                    rs2.Close()
                End If
                ' Checks the current database, which this loop is refilling, so a second old row
                ' with the same 项目 and 类别 is skipped; the old id becomes 顺序.
                CNmain.RunSql("select top 1 类别 from 类别 where 项目='" & SqlText(rs("项目")) & "' and 类别='" & SqlText(rs("类别")) & "'", rs2)
                If rs2.HasRows = False Then
                    CNmain.RunSql("insert into 类别 (顺序,类别,类别层次,项目) values (" & OC_DbFiledVal_Ret_IntegetVal(rs("id")) & ",'" & SqlText(rs("类别")) & "'," & OC_DbFiledVal_Ret_IntegetVal(rs("类别层次")) & ",'" & SqlText(rs("项目")) & "')")
                End If

            End While
            ' From here each list gets its own progress row and restarts the running count shown
            ' in the grid.
            olddb.RunSql("select count(*) as spnum from 单位信息 ", rs)
            rs.Read()
            dr = dt.NewRow
            dr("项目") = "导入单位信息"
            dr("总数") = rs("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)
            hy_count = 0
            sqlstr = "select * from 单位信息   "
            If Not IsNothing(rs) Then
                rs.Close()
            End If
            olddb.RunSql(sqlstr, rs)

            ' The counter i is reset before every list, so the first row of each list gets 顺序 1,
            ' the next 2, and so on in read order.
            i = 0
            While rs.Read
                hy_count += 1
                dgv.Rows(dgv.Rows.Count - 1).Cells.Item("进度").Value = hy_count
                ' These smaller lists call DoEvents on every row rather than every 50th.
                Application.DoEvents()
                i = i + 1
                CNmain.RunSql("insert into 类别 (顺序,类别,类别层次,项目) values (" & CStr(i) & ",'" & SqlText(rs("单位")) & "',1,'商品单位')")

            End While

            olddb.RunSql("select count(*) as spnum from 产地信息 ", rs)
            rs.Read()
            dr = dt.NewRow
            dr("项目") = "导入产地信息"
            dr("总数") = rs("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            hy_count = 0
            sqlstr = "select * from 产地信息   "
            If Not IsNothing(rs) Then
                rs.Close()
            End If
            olddb.RunSql(sqlstr, rs)

            i = 0
            While rs.Read
                hy_count += 1
                dgv.Rows(dgv.Rows.Count - 1).Cells.Item("进度").Value = hy_count
                Application.DoEvents()
                i = i + 1
                CNmain.RunSql("insert into 类别 (顺序,类别,类别层次,项目) values (" & CStr(i) & ",'" & SqlText(rs("产地")) & "',1,'商品产地')")

            End While
            olddb.RunSql("select count(*) as spnum from 货架号信息 ", rs)
            rs.Read()
            dr = dt.NewRow
            dr("项目") = "导入货架号信息"
            dr("总数") = rs("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)
            hy_count = 0
            sqlstr = "select * from 货架号信息   "
            If Not IsNothing(rs) Then
                rs.Close()
            End If
            olddb.RunSql(sqlstr, rs)
            i = 0
            While rs.Read
                hy_count += 1
                dgv.Rows(dgv.Rows.Count - 1).Cells.Item("进度").Value = hy_count
                Application.DoEvents()
                i = i + 1
                CNmain.RunSql("insert into 类别 (顺序,类别,类别层次,项目) values (" & CStr(i) & ",'" & SqlText(rs("货架号")) & "',1,'商品货架号')")

            End While

            olddb.RunSql("select count(*) as spnum from 备注信息 ", rs)
            rs.Read()
            dr = dt.NewRow
            dr("项目") = "导入备注信息"
            dr("总数") = rs("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)
            hy_count = 0
            sqlstr = "select * from 备注信息   "
            If Not IsNothing(rs) Then
                rs.Close()
            End If
            olddb.RunSql(sqlstr, rs)
            i = 0
            While rs.Read
                hy_count += 1
                dgv.Rows(dgv.Rows.Count - 1).Cells.Item("进度").Value = hy_count
                Application.DoEvents()
                i = i + 1
                CNmain.RunSql("insert into 类别 (顺序,类别,类别层次,项目) values (" & CStr(i) & ",'" & SqlText(rs("备注")) & "',1,'业务单据的备注')")

            End While

            Return True
        Catch ex As Exception
            MessageBox.Show("导入类别信息失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If
            If Not IsNothing(rs2) Then
                rs2.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Replaces settlement methods with the rows of the old 银行帐户 table, keeping name and amount; 顺序
    ''' is the running count, so the first account gets 1.
    ''' </summary>
    Private Function IN_jsfs(ByVal olddb As MyDB) As Boolean
        Dim hy_count As Integer
        Dim rs As OleDbDataReader = Nothing
        hy_count = 0
        Try
            Dim SP As New Class_hy
            Dim sqlstr As String = ""


            CNmain.RunSql("delete * from 结算方式")
            olddb.RunSql("select count(*) as spnum from 银行帐户 ", rs)
            rs.Read()
            dr = dt.NewRow
            dr("项目") = "导入结算方式"
            dr("总数") = rs("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)
            sqlstr = "select * from 银行帐户   "
            If Not IsNothing(rs) Then
                rs.Close()
            End If
            olddb.RunSql(sqlstr, rs)

            While rs.Read
                hy_count += 1
                dgv.Rows(dgv.Rows.Count - 1).Cells.Item("进度").Value = hy_count
                Application.DoEvents()
                CNmain.RunSql("insert into 结算方式 (顺序,名称,金额) values (" & CStr(hy_count) & ",'" & SqlText(rs("名称")) & "'," & OC_DbFiledVal_Ret_DecimalVal(rs("金额")) & ")")


            End While

            Return True
        Catch ex As Exception
            MessageBox.Show("导入结算方式失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If

        End Try

    End Function
    ''' <summary>
    ''' Replaces warehouses with the legacy ones, all assigned to the current store, and uses the
    ''' first warehouse read as the default for retail, wholesale and purchasing. The default
    ''' machine table is then replaced by a single row holding the current machine, store and those
    ''' three defaults. With no legacy warehouses, the defaults keep the values they already had.
    ''' </summary>
    Private Function IN_ck(ByVal olddb As MyDB) As Boolean
        Dim hy_count As Integer
        Dim rs As OleDbDataReader = Nothing

        hy_count = 0
        Try
            Dim SP As New Class_hy
            Dim sqlstr As String = ""


            CNmain.RunSql("delete * from 仓库信息")
            olddb.RunSql("select count(*) as spnum from 仓库信息 ", rs)
            rs.Read()

            dr = dt.NewRow
            dr("项目") = "导入仓库"
            dr("总数") = rs("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)

            sqlstr = "select * from 仓库信息   "
            If Not IsNothing(rs) Then
                rs.Close()
            End If
            olddb.RunSql(sqlstr, rs)
            While rs.Read
                hy_count += 1
                dgv.Rows(dgv.Rows.Count - 1).Cells.Item("进度").Value = hy_count
                Application.DoEvents()
                ' Only the first row read sets the defaults; later rows are inserted without
                ' changing them.
                If hy_count = 1 Then
                    OC_Curr_CK_Default_LS = rs("仓库")
                    OC_Curr_CK_Default_PF = rs("仓库")
                    OC_Curr_CK_Default_JH = rs("仓库")

                End If
                CNmain.RunSql("insert into 仓库信息 (顺序,名称,门店名称) values (" & OC_DbFiledVal_Ret_IntegetVal(rs("id")) & ",'" & SqlText(rs("仓库")) & "','" & SqlText(OC_Curr_StoreName) & "')")

            End While

            CNmain.RunSql("delete * from 默认机器信息")
            ' The machine default table was emptied on the line before, so only this one row
            ' remains.
            CNmain.RunSql("insert into 默认机器信息 (机器编号,门店名称,零售仓库,批发仓库,进货仓库) values ('" & SqlText(OC_Curr_jqbh) & "','" & SqlText(OC_Curr_StoreName) & "' ,'" & SqlText(OC_Curr_CK_Default_LS) & "','" & SqlText(OC_Curr_CK_Default_PF) & "','" & SqlText(OC_Curr_CK_Default_JH) & "')")
            Return True
        Catch ex As Exception
            MessageBox.Show("导入仓库信息失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Setting DialogResult closes the form when it was shown with ShowDialog and reports Cancel to
    ''' the caller.
    ''' </summary>
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Tests the SQL Server settings typed on the form with the same arguments btnStartIn_Click
    ''' uses for its own check.
    ''' </summary>
    Private Sub Btntestsql_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btntestsql.Click
        If Test_Link_SQL(TxtSQLServerName.Text, TxtSQLDBname.Text, TxtSQLUsername.Text, TxtSQLPassword.Text) = True Then
            MessageBox.Show("数据库连接成功！", "成功", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("数据库连接失败！", "失败", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub BtnCls_All_Data_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCls_All_Data.Click
        Cls_ALL_data()
    End Sub

    Private Sub BtnBak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBak.Click
        ' The message with the backup path appears only when Bak_Db returns True.
        If mdb_bak.Bak_Db(LOC_Str_bakdbpath) Then MessageBox.Show("数据已备份到: " & vbCrLf & vbCrLf & LOC_Str_bakdbpath)
    End Sub


    ''' <summary>
    ''' Prepares a value for a quoted SQL literal by doubling each single quote, e.g. O'Neil becomes
    ''' O''Neil; Convert.ToString turns Nothing and DBNull into an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Transforms a string character by character with XOR against a key stream from Rnd. Calling
    ''' Rnd with a negative argument reseeds the generator to a fixed point, so every call uses the
    ''' same key sequence. Each key is masked to 0..127, so for characters in that range the result
    ''' stays in range, and running the output through EDcode again returns the input. Empty input
    ''' and any exception both return an empty string.
    ''' </summary>
    Private Function EDcode(ByVal CharString As String) As String
        Dim Keys As Integer = 916
        Dim OneChar As String
        Dim OneAsc As Integer
        Dim OneKey As Integer
        Dim i As Long
        Dim RetStr As String = ""
        Dim tt As Single
        Try
            If Len(CharString) = 0 Then
                Return ""
            End If

            tt = Rnd(0 - Keys)

            For i = 0 To CharString.Length - 1
                OneChar = CharString.Substring(i, 1)
                OneAsc = Asc(OneChar)
                ' Int(256 * Rnd()) gives 0..255 and And 127 keeps the low seven bits, e.g. 200
                ' becomes 72.
                OneKey = Int(256 * Rnd()) And 127
                OneAsc = OneAsc Xor OneKey
                OneChar = Chr(OneAsc)
                RetStr = RetStr & OneChar
            Next 'chr is the reverse of asc. From 256 we can find one char


            Return RetStr
        Catch ex As Exception
            Return ""
        End Try
    End Function


End Class
