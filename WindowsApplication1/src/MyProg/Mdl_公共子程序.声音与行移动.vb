' Shared helper routines for the point-of-sale forms. They act on a passed-in dialog, grid or
' control, or on module-level settings such as the sound switch, configured file names, maximum
' discount and receipt printer name, and run SQL through the shared CNmain connection. The two
' row-move functions each rebuild the bound DataTable, reselect the moved row and then call
' Dgv_XH_rewrite to renumber the "序号" column. Speech runs on its own thread, so the caller never
' waits for it. Option Compare Text makes every `=` and Select Case string test in this module
' case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports WindowsApplication1.MyRunTimes.Mdl_加密
Imports WindowsApplication1.MyClass
Imports WindowsApplication1.MyRunTimes.Mdl_文件劫持
Imports WindowsApplication1.MyDevice.Mdl_硬件接口

Imports System.Threading

Namespace MyProg
Partial Module Mdl_公共子程序

    ''' <summary>
    ''' 设置公司信息，int型，0-设置机器编号（本地机器）或1-设置数据库
    ''' </summary>
    ''' <param name="Select_Mode">设置模式：“机器编号” or “数据库”</param>
    ''' <param name="Check_Qx_Flag">窗体中是否检查权限：FALSE:不检查权限（如：没有公司信息 直接调取，则外部已经做了权限检查）
    '''    True：检查权限</param>
    Public Sub Disp_SetGsxx_Windows(ByVal Select_Mode As String, ByVal Check_Qx_Flag As Boolean)
        ' Returns without showing anything if the newly built form is already disposed.
        Dim Frmset As New FrmSet_gsxx(Check_Qx_Flag)
        If Frmset Is Nothing OrElse Frmset.IsDisposed Then Return

        '隐藏部分控件，以达到 本地机器编号 或 数据库 独立设置
        Select Case Select_Mode
            Case "机器编号"     '隐藏 公司信息、数据库元素
                Frmset.PanGSXX.Visible = False
                Frmset.PanDbType.Visible = False
                ' The form shrinks by the heights of the hidden panels so no blank space is left.
                ' For example, a 500-pixel form with panels of 120 and 80 pixels becomes 300
                ' pixels tall.
                Frmset.Height = Frmset.Height - Frmset.PanGSXX.Height - Frmset.PanDbType.Height
            Case "数据库"        '隐藏 公司信息、机器编号
                Frmset.PanGSXX.Visible = False
                Frmset.PanJQBH.Visible = False
                Frmset.Height = Frmset.Height - Frmset.PanGSXX.Height - Frmset.PanJQBH.Height
            ' Any other mode shows every panel at full height.
            Case Else
        End Select
        Frmset.ShowDialog()
    End Sub

    ''' <summary>
    ''' 表格中单击右键，弹出菜单，并作出相应的操作
    ''' </summary>
    ''' <param name="DGV">发生点击的表格</param>
    ''' <param name="Object_Name">菜单点击的选项</param>	
    Public Sub DGV_Mouse_Right(ByRef DGV As DataGridView, ByVal Object_Name As String)
        With DGV
            ' A bound data source and a current row are both required; without either, the menu
            ' action does nothing.
            If IsNothing(.DataSource) = True Then Exit Sub
            If .CurrentRow Is Nothing Then Exit Sub

            Dim SPBM As String = ""
            ' Convert.ToString turns Nothing or DBNull into an empty string. The grid must still
            ' contain all three named columns, or the Cells lookup throws.
            SPBM = Convert.ToString(.CurrentRow.Cells("商品编号").Value)

            Dim SPMC As String = ""
            SPMC = Convert.ToString(.CurrentRow.Cells("商品名称").Value)

            Dim M条形码 As String = ""
            M条形码 = Convert.ToString(.CurrentRow.Cells("条形码").Value)

            ' Unrecognised menu names fall through and do nothing.
            Select Case Object_Name
                Case "查看商品"
                    Dim FrmsP As New Class_SP
                    FrmsP.OPEN_window_SP_Look(SPBM)
                Case "复制商品编号"
                    Clipboard.SetDataObject(SPBM)
                Case "复制商品名称"
                    Clipboard.SetDataObject(SPMC)

                Case "复制条形码"
                    Clipboard.SetDataObject(M条形码)
                Case Else
            End Select
        End With
    End Sub

    ''' <summary>
    ''' 根据业务类型（比如，完成，主要是售货的播报完成）、配置文件（是否播报），播放文件，默认播放文件不在配置文件中设置
    ''' </summary>
    ''' <param name="Ywlx">业务类型，int型</param>
    ''' <param name="Test_Flag">试听标志true：播放，Flase：检查权限</param>
    ''' <param name="SoundFn">默认播放文件不在配置文件中设置，可以自己设置sound文件。</param>
    Public Sub PlaySound_Fn(ByVal Ywlx As Integer, ByVal Test_Flag As Boolean, Optional ByVal SoundFn As String = "")
        ' When Test_Flag is True, the global sound switch is skipped, so a sound can be previewed
        ' even while sound is turned off.
        If Test_Flag = False Then
            If Loc_Int_Sound_Use = 0 Then Exit Sub '0-不使用
        End If

        Dim FN_SoundPlay As New Class_PlaySound
        Dim sFN As String = ""

        ' Codes 1 to 4 take their file names from the settings. Any other code plays SoundFn,
        ' whose default is empty, so it plays nothing.
        Select Case Ywlx
            Case 1 ''收款完成
                sFN = Loc_Str_SoundFileName_OpenCash
            Case 2 ''商品输入时
                sFN = Loc_Str_SoundFileName_SP_Input
            Case 3 ''商品没找到时
                sFN = Loc_Str_SoundFileName_SP_NoFind
            Case 4 ''交易完成时
                sFN = Loc_Str_SoundFileName_Qtls_Jywc

            Case Else
                sFN = SoundFn
        End Select

        ' An empty name or a missing file returns silently, with no message.
        If sFN = "" Then Exit Sub

        If System.IO.File.Exists(sFN) = False Then
            Exit Sub
        End If

        FN_SoundPlay.PlayWav(sFN)
    End Sub

    ''' <summary>
    ''' Applies the same sound-switch rule as PlaySound_Fn, then speaks the text on a new thread so
    ''' the calling form is not blocked until speech ends.
    ''' </summary>
    Public Sub PlaySound_Text(ByVal Playtext As String, ByVal Test_Flag As Boolean)
        If Test_Flag = False Then
            If Loc_Int_Sound_Use = 0 Then Exit Sub '0-不使用
        End If

        ' The thread is not marked as background, so the process stays alive until speech
        ' finishes. The function's Boolean result never reaches this caller.
        Dim mThread As New Thread(AddressOf Play_Sound_Thread)
        mThread.Start(Playtext)
    End Sub

    ''' <summary>
    ''' '播完音才完毕的线程。
    ''' </summary>
    ''' <param name="Playtext"></param>
    ''' <returns></returns>
    Private Function Play_Sound_Thread(ByVal Playtext As String) As Boolean
        ' Empty text returns at once without creating a speech object.
        If Playtext = "" Then Return True

        Try
            ' Creates the SAPI voice through late-bound COM, and Speak blocks until the text has
            ' been spoken. Any COM failure, such as having no speech engine, is caught and returns
            ' False.
            Dim outPort = CreateObject("sapi.spvoice")
            outPort.speak(Playtext)
            Return True

        Catch ex As Exception
            Return False

        End Try
    End Function

    ''' <summary>
    ''' 检查折扣是否合法,返回True表示合法,false表示非法
    ''' </summary>
    ''' <param name="Zk"></param>
    ''' <returns></returns>
    Public Function Check_Zk_validate_Flag(ByVal Zk As Decimal) As Boolean
        ' The valid range is 0 to LOA_Sng_Zk_Max_Val, inclusive. With a maximum of 10, the value
        ' 10 passes, while 10.01 and -0.01 each show a message and return False.
        Try
            If Zk < 0 Then
                MessageBox.Show("折扣不能小于0!")
                Return False
            End If


            If Zk > LOA_Sng_Zk_Max_Val Then
                ' The maximum is shown using the discount format string OC_format_ZK_Xsd.
                MessageBox.Show("折扣最大值不能超过:" & LOA_Sng_Zk_Max_Val.ToString(OC_format_ZK_Xsd))
                Return False
            End If

            Return True

        Catch ex As Exception
            MessageBox.Show("检测折扣的有效性失败！" & vbCrLf & ex.Message)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' 检查修改主数据库是否合法,返回True表示合法,FALSE表示非法
    ''' </summary>
    ''' <param name="MdbFN">数据库文件名</param>
    ''' <returns>合法返回true，否则false</returns>
    Public Function Check_MainDB_valid_flag(ByVal MdbFN As String) As Boolean
        Dim rd As OleDbDataReader = Nothing
        Try
            ' 如果文件不存在，则不可以使用
            If System.IO.File.Exists(MdbFN) = False Then
                MessageBox.Show("文件不存在！" & vbCrLf & MdbFN)
                Return False
            End If
            '判断库是否含有.net库的主要表，如果没有，提示非法
            Dim testMb As New MyDB
            ' Opens the file as an Access database with the "admin" user and Mdb_Pass. An opened
            ' file is rejected if it lacks the table "分店价格表".
            If testMb.OpenDb("access", MdbFN, "admin", Mdb_Pass, "") = True Then
                If testMb.DB_Table_Check_exist("分店价格表") = False Then
                    MessageBox.Show("此文件不是.net版的数据库，不可以使用！" & vbCrLf & MdbFN)
                    Return False
                End If
                Return True
            End If

            Return True

        Catch ex As Exception
            MessageBox.Show("检查数据库合法性失败,不可以使用！" & vbCrLf & ex.Message, "错误", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        Finally
            If IsNothing(rd) = False Then rd.Close()

        End Try
    End Function

    ''' <summary>
    ''' 退出系统时，检查和处理上下传数据和备份数据库，返回true-退出系统，否则取消返回系统
    ''' </summary>
    ''' <returns></returns>
    Public Function Exit_Soft_Proc() As Boolean
        ' Cancel keeps the user in the program. No uploads then downloads. Yes does the same and
        ' then backs up the database to LOC_Str_bakdbPath. Any other result exits without syncing.
        Dim FrmExit As New frmexitsystem
        Select Case FrmExit.ShowDialog
            Case DialogResult.Cancel
                Return False
            Case DialogResult.No
                '确定，上传数据
                '确定，下载资料
                Class_ocean.Up_data(Class_ocean.SOFTID)
                Class_ocean.down_data(Class_ocean.SOFTID)
            Case DialogResult.Yes
                '确定，上传数据
                '确定，下载资料
                Class_ocean.Up_data(Class_ocean.SOFTID)
                Class_ocean.down_data(Class_ocean.SOFTID)
                Mdb_Bak.mdb_bak.Bak_Db(LOC_Str_bakdbPath)
            Case Else

        End Select
        ' Every result other than Cancel returns True, meaning the program should exit.
        Return True
    End Function

    ''' <summary>
    ''' 设置窗体成黑白相间(已整合于窗体显示类中，此函数废弃)
    ''' </summary>
    ''' <param name="ParentCtrl">需要设置的窗体控件</param>
    Public Sub Set_Window_Black_White(ByVal ParentCtrl As Control)
        '判断是否需要黑白
        If LOC_Int_QtLS_Color_Black = 0 Then Exit Sub

        ' Colours the parent and then each child, recursing into children that have their own
        ' children. Each recursive call checks the black-and-white flag again.
        ParentCtrl.BackColor = System.Drawing.Color.Black
        ParentCtrl.ForeColor = System.Drawing.Color.White
        For Each cx As Control In ParentCtrl.Controls
            cx.BackColor = System.Drawing.Color.Black
            cx.ForeColor = System.Drawing.Color.White
            If cx.HasChildren = True Then Set_Window_Black_White(cx)
        Next

    End Sub

    ''' <summary>
    ''' 添加分类
    ''' </summary>
    ''' <param name="lbmc">添加类别名</param>
    ''' <param name="LbType">添加类别名的类别,取值如:供应商,类别,商品制造商,商品产地,固定要求</param>
    ''' <returns>添加成功返回true,否则false</returns>
    Public Function LB_Add(ByVal lbmc As String, ByVal LbType As String) As Boolean
        Dim rd As OleDbDataReader = Nothing
        ' Stays 1 when the category type has no rows yet.
        Dim myPX As Integer = 1
        Try
            ' 先取库存中的最大顺序
            CNmain.RunSql("select top 1 顺序 from 类别 where 项目='" & Replace(LbType, "'", "''") & "' order by 顺序 desc ", rd)
            If Not rd.HasRows Then
                myPX = 1
            Else
                rd.Read()
                ' The new order is that maximum plus one. For example, existing orders 1, 3 and 7
                ' give 8.
                myPX = rd("顺序") + 1
            End If
            ' The reader is closed before CNmain runs the insert. Closing it again in Finally is
            ' harmless.
            rd.Close()

            ' 将编号写入库存中
            CNmain.RunSql("insert into [类别] (顺序,类别,类别层次,项目) values (" & myPX & ",'" & Replace(lbmc, "'", "''") & "'," & 1 & ",'" _
                          & Replace(LbType, "'", "''") & "')")

            '重新填入商品类别到可选列表框
            SysVal_read(LbType)

            Return True

        Catch ex As Exception
            MessageBox.Show("添加信息:" & LbType & " 失败！" & vbCrLf & ex.Message)
            Return False

        Finally
            If IsNothing(rd) = False Then rd.Close()

        End Try
    End Function

    ''' <summary>
    ''' 传入零售单单据编号，得到该单据的结算方式和金额，通常用于打印，解决中英文字转码问题。
    ''' </summary>
    ''' <param name="djbh">零售单据编号</param>
    ''' <param name="Jsfs">从单据的出入金记录中得到的结算方式数组，冲减定金的结算方式如：“冲减定金，数字字符”</param>
    ''' <param name="Jsje">每种结算方式所属的结算金额</param>
    ''' <param name="JsHykh">每种结算方式所属的会员卡号</param>
    ''' <returns>成功返回true</returns>
    Public Function Get_Lsdj_Hyk_Jsje(ByVal djbh As String, ByRef Jsfs() As String, ByRef Jsje() As Decimal, ByRef JsHykh() As String) As Boolean
        ' Clears the outputs so callers see Nothing when no rows are found or an error occurs.
        Jsfs = Nothing
        Jsje = Nothing

        Dim rd As OleDbDataReader = Nothing
        Try
            ' 读出零售单据每个结算方式的结算金额到数组
            CNmain.RunSql("select 结算方式,金额,会员卡号 from 出入金记录 where 单据类型_单据编号='" & Replace(djbh, "'", "''") & "' order by id", rd)
            ' A sale with no payment records returns False, leaving Jsfs and Jsje as Nothing.
            If rd.HasRows = False Then Return False
            ' Starts at -1 and is incremented before each ReDim Preserve, so n records give arrays
            ' with bounds 0 to n-1. For example, 3 records give an upper bound of 2.
            Dim sngx As Int32 = -1
            While rd.Read
                sngx += 1
                ReDim Preserve Jsfs(sngx)
                '不需要累加了，因为只有一个零售付款记录了。
                Jsfs(sngx) = rd("结算方式")

                ReDim Preserve Jsje(sngx)
                Jsje(sngx) = rd("金额")

                ReDim Preserve JsHykh(sngx)
                JsHykh(sngx) = rd("会员卡号")
            End While

            Return True

        Catch ex As Exception
            MessageBox.Show("读取零售单的会员卡结算金额失败！" & vbCrLf & ex.Message)
            Return False

        Finally
            If IsNothing(rd) = False Then rd.Close()
        End Try
    End Function

    ''' <summary>
    ''' 操作回车转变为Tab键，具体应用于combobox combox控件的预览按键中处理
    ''' </summary>
    ''' <param name="F">窗体，this.传递</param>
    ''' <param name="sender">按键源</param>
    ''' <param name="e">事件属性，e.传递</param>
    ''' <returns></returns>
    Public Function Proc_Cmb_Key(ByRef F As Form, ByRef sender As Object, ByVal e As KeyEventArgs) As String
        ' Returns "up" or "down" after moving focus, or "" when the key was not handled, so the
        ' caller can tell whether to suppress the key. SelectNextControl follows tab stops,
        ' includes nested controls and wraps from the last control to the first.
        If TypeOf sender Is TextBox Then
            Select Case e.KeyCode
                Case Keys.Up
                    F.SelectNextControl(sender, False, True, True, True)
                    Return "up"
                Case Keys.Enter, Keys.Down
                    F.SelectNextControl(sender, True, True, True, True)
                    Return "down"
            End Select
        End If
        If TypeOf sender Is ComboBox Then
            Select Case e.KeyCode
                Case Keys.Left
                    ' Left and Right only leave a ComboBox when the caret is at the edge of the
                    ' text, so arrow keys can still move inside it. For example, with text "abc"
                    ' and the caret at 3, pressing Right moves to the next control.
                    If CType(sender, ComboBox).SelectionStart = 0 Then
                        F.SelectNextControl(sender, False, True, True, True)
                        Return "up"
                    End If
                Case Keys.Right
                    If CType(sender, ComboBox).SelectionStart = CType(sender, ComboBox).Text.Length Then
                        F.SelectNextControl(sender, True, True, True, True)
                        Return "down"
                    End If
                Case Keys.Enter
                    F.SelectNextControl(sender, True, True, True, True)
                    Return "down"
            End Select
        End If
        ' For NumericUpDown and DateTimePicker only Enter moves focus, so their arrow keys keep
        ' changing the value.
        If TypeOf sender Is NumericUpDown Or TypeOf sender Is DateTimePicker Then
            Select Case e.KeyCode
                Case Keys.Enter
                    F.SelectNextControl(sender, True, True, True, True)
                    Return "down"
            End Select
        End If
        If TypeOf sender Is CheckBox Then
            Select Case e.KeyCode
                Case Keys.Up
                    F.SelectNextControl(sender, False, True, True, True)
                    Return "up"
                Case Keys.Enter, Keys.Down
                    F.SelectNextControl(sender, True, True, True, True)
                    Return "down"
            End Select
        End If

        Return ""

    End Function

    ''' <summary>
    ''' 检查和更新零售单打印机名称，若未安装打印机或设置的打印机名称已不存在，则更新为默认打印机
    ''' </summary>
    ''' <returns></returns>
    Public Function Check_And_Update_Lsd_PrinterName() As Boolean
        ' With no printers installed, the saved name is cleared and persisted, and the function
        ' returns False.
        If System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count <= 0 Then
            LOC_Str_prn_lsd_printername = ""
            write_gsxx_simp_para("零售单打印机名称", LOC_Str_prn_lsd_printername.ToString)
            Return False
        End If

        Dim mys() As String = Get_PrinterList()
        Dim MyDefPrinterName = Get_Default_Printer()
        ' An empty setting takes the default printer. A saved name is kept only if it matches an
        ' installed printer, ignoring case; otherwise it is replaced by the default.
        If LOC_Str_prn_lsd_printername = "" Then
            LOC_Str_prn_lsd_printername = MyDefPrinterName
        Else
            Dim FindFlag As Boolean = False
            For ii As Integer = 0 To mys.GetUpperBound(0)
                If mys(ii).ToUpper = LOC_Str_prn_lsd_printername.ToUpper Then
                    FindFlag = True : Exit For
                End If
            Next
            If FindFlag = False Then
                LOC_Str_prn_lsd_printername = MyDefPrinterName
            End If
        End If
        ' The name is persisted on every call. The function returns False only when the resulting
        ' name is still empty.
        write_gsxx_simp_para("零售单打印机名称", LOC_Str_prn_lsd_printername.ToString)
        If LOC_Str_prn_lsd_printername = "" Then Return False Else Return True
    End Function
    ''' <summary>
    ''' 表格中，单击此行，行下移。常用过程。
    ''' </summary>
    ''' <param name="DGV">表格</param>
    ''' <param name="SelectedRowIndex">要移动的行索引，默认-1表示当前选择的行</param>
    ''' <returns>移动成功返回true，失败返回FALSE</returns>
    Public Function Dgv_Row_Move_Down(ByRef DGV As DataGridView, Optional ByVal SelectedRowIndex As Integer = -1, Optional ByVal Prompt_FLag As Boolean = True) As Boolean
        Try
            Dim I_row_index As Integer = -1
            ' With the default of -1, the index comes from the first entry of SelectedRows. If
            ' that lookup throws because nothing is selected, the current row is used instead.
            If SelectedRowIndex = -1 Then
                If DGV.SelectedRows Is Nothing Then
                    If DGV.CurrentRow Is Nothing Then
                        MessageBox.Show("请先选择表格中要上移的行!")
                        Return False
                    End If
                    I_row_index = DGV.CurrentRow.Index
                Else
                    Try
                        I_row_index = DGV.SelectedRows(0).Index
                    Catch ex As Exception
                        I_row_index = DGV.CurrentRow.Index
                    End Try
                End If
            Else
                '最后已经选择的行
                I_row_index = SelectedRowIndex
            End If

            ' The last row cannot move down. Prompt_FLag only controls whether a message is shown.
            If I_row_index = DGV.RowCount - 1 Then
                If Prompt_FLag = True Then MessageBox.Show("已经到最末尾行！")
                Return False
            End If

            Dim DT As DataTable = New DataTable
            ' The DataSource must be a DataTable, and the grid row index is used directly as the
            ' table row index, so the two orders must match.
            DT = CType(DGV.DataSource, DataTable)
            '复制行
            Dim a(DT.Columns.Count - 1) As Object
            For ii As Integer = 0 To DT.Columns.Count - 1
                a(ii) = DT.Rows(I_row_index)(ii)
            Next
            Dim r As DataRow = DT.NewRow
            For ii As Integer = 0 To DT.Columns.Count - 1
                r(ii) = a(ii)
            Next
            '删除行
            DT.Rows.RemoveAt(I_row_index)
            '插入行
            DT.Rows.InsertAt(r, I_row_index + 1)
            ' Example: moving index 2 of 5 rows. RemoveAt(2) shifts the old row 3 up to 2, and
            ' InsertAt(r, 3) places the moved row at 3.
            DGV.DataSource = DT

            ' 聚焦到此行
            DGV.ClearSelection()
            ' Focuses the first cell of the moved row and selects it at its new index.
            DGV.CurrentCell = DGV.Rows(I_row_index + 1).Cells(0)
            DGV.Rows(I_row_index + 1).Selected = True       ' 选择此行
            ' 重排序号
            Call Dgv_XH_rewrite(DGV)


            Return True
        Catch ex As Exception
            MessageBox.Show("表格的行下移失败！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' 表格中，单击此行，行上移。常用过程。
    ''' </summary>
    ''' <param name="DGV">表格</param>
    ''' <param name="SelectedRowIndex">要移动的行索引，默认-1表示当前选择的行</param>
    ''' <returns>移动成功返回true，失败返回FALSE</returns>
    Public Function Dgv_Row_Move_Up(ByRef DGV As DataGridView, Optional ByVal SelectedRowIndex As Integer = -1, Optional ByVal Prompt_FLag As Boolean = True) As Boolean
        Try
            Dim I_row_index As Integer = -1
            If SelectedRowIndex = -1 Then
                If DGV.SelectedRows Is Nothing Then
                    If DGV.CurrentRow Is Nothing Then
                        MessageBox.Show("请先选择表格中要上移的行!")
                        Return False
                    End If
                    I_row_index = DGV.CurrentRow.Index
                Else
                    Try
                        I_row_index = DGV.SelectedRows(0).Index
                    Catch ex As Exception
                        I_row_index = DGV.CurrentRow.Index
                    End Try
                End If
            Else
                '最后已经选择的行
                I_row_index = SelectedRowIndex
            End If

            ' Row 0 cannot move up.
            If I_row_index = 0 Then
                If Prompt_FLag = True Then MessageBox.Show("已经到最顶行！")
                Return False
            End If

            Dim DT As DataTable = New DataTable
            ' The same DataTable and index-matching rule applies as in Dgv_Row_Move_Down.
            DT = CType(DGV.DataSource, DataTable)
            '复制行
            Dim a(DT.Columns.Count - 1) As Object
            For ii As Integer = 0 To DT.Columns.Count - 1
                a(ii) = DT.Rows(I_row_index)(ii)
            Next
            Dim r As DataRow = DT.NewRow
            For ii As Integer = 0 To DT.Columns.Count - 1
                r(ii) = a(ii)
            Next
            '删除行
            DT.Rows.RemoveAt(I_row_index)
            '插入行
            DT.Rows.InsertAt(r, I_row_index - 1)
            ' Example: moving index 3 up. RemoveAt(3), then InsertAt(r, 2) pushes the former row 2
            ' down to 3.
            DGV.DataSource = DT

            ' 聚焦到此行
            DGV.ClearSelection()
            ' Focuses and selects the moved row at its new index, I_row_index - 1.
            DGV.CurrentCell = DGV.Rows(I_row_index - 1).Cells(0)
            DGV.Rows(I_row_index - 1).Selected = True       ' 选择此行
            ' 重排序号
            Call Dgv_XH_rewrite(DGV)

            Return True
        Catch ex As Exception
            MessageBox.Show("表格的行上移失败！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 行上移或下移后，重新排序
    ''' </summary>
    ''' <param name="Dgv">表格名称</param>
    Private Sub Dgv_XH_rewrite(ByRef Dgv As DataGridView)
        ' Only a grid with a column named "序号" is renumbered. The rows get 1, 2, 3 and so on in
        ' their current display order.
        For ii As Integer = 0 To Dgv.Columns.Count - 1
            If Dgv.Columns(ii).Name.ToString = "序号" Then
                For jj As Integer = 0 To Dgv.Rows.Count - 1
                    Dgv.Rows(jj).Cells("序号").Value = jj + 1
                Next
                Exit For
            End If
        Next

    End Sub

End Module
End Namespace
