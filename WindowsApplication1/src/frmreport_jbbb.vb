' Shift handover report form: it totals one shift's cash-in, cash-out, sales, returns, member
' top-ups and settlement methods, and can print the result. The constructor checks permission,
' fills the staff and store lists, and sets the range to the logged-in user's login time through
' now. BtnFind runs nested queries per store and per 工号 over that range and builds a plain-text
' report in txtreport. Prn_Dj sends that text and the filter values to a FastReport template, so a
' search must run before printing. Set_ExitLS_DZ switches the form to reconcile-and-exit mode, and
' btndz confirms it. Option Compare Text makes the string comparisons and Select Case matches in
' this file ignore case.
Option Compare Text
Imports FastReport
Imports WindowsApplication1.Fastreport_Prn
Imports WindowsApplication1.MyDB
Imports WindowsApplication1.MyYgxx
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal
''' <summary>
''' 交班报表
''' </summary>
''' <remarks></remarks>
Public Class frmreport_jbbb
    ''' <summary>
    ''' Passing False skips the permission check. A failed check closes the form and skips the
    ''' remaining setup, and callers in this file test IsDisposed before showing such forms.
    ''' </summary>
    Public Sub New(Optional ByVal Check_Qx_Flag As Boolean = True)
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        If Check_Qx_Flag = True Then
            If Not OC_Check_Ygqx("交班报表", True, "") Then '权限检查
                Me.Close()
                Exit Sub
            End If
        End If

        Fill_Yggh(cmbgh)

        ' dqxx at the end of the constructor overwrites both values with the login time and Now.
        DTPrq1.Value = Get_CurToday_DateAndTime000000()
        DTPrq2.Value = Get_CurToday_DateAndTime235959()
        Fill_StoreName(cmbStoreName, True, True, True) '将门店填入到临时的ComboBox ,主要用来解决窗口大小的问题
        dqxx() '获取当前工号,登录时间，门店名称
    End Sub
    ''' <summary>
    ''' Opens the 出金 entry dialog modally.
    ''' </summary>
    Private Sub btncj_Click(sender As Object, e As EventArgs) Handles btncj.Click
        Dim f As frmqt_crj
        f = New frmqt_crj(YwDj_Type.Cj, True)
        If f Is Nothing OrElse f.IsDisposed Then Exit Sub
        f.ShowDialog()
    End Sub
    ''' <summary>
    ''' 零售入金
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnrj_Click(sender As Object, e As EventArgs) Handles btnrj.Click
        Dim f As frmqt_crj
        f = New frmqt_crj(YwDj_Type.Rj, True)
        If f Is Nothing OrElse f.IsDisposed Then Exit Sub
        f.ShowDialog()
    End Sub
    ''' <summary>
    ''' 打印
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnPrn_Click(sender As Object, e As EventArgs) Handles BtnPrn.Click, BtnPrn2.Click
        Prn_Dj()
    End Sub
    ''' <summary>
    ''' Builds a DataSet with two named tables, 公司信息 and 单据汇总, which the report template reads by
    ''' those names. In edit mode it opens the designer on the given template and returns without
    ''' printing. Otherwise it prints the fixed 交班 template with no dialog.
    ''' </summary>
    Public Sub Prn_Dj(Optional ByVal _PrinterName As String = "", Optional ByVal _Edit_Flag As Boolean = False, Optional ByVal _FrxFilename As String = "")
        Dim frep As Report
        Dim ds As DataSet
        Dim dt_gsxx As DataTable
        Dim dt_dj As DataTable
        Dim sum_hjje As Decimal

        ds = New DataSet
        dt_gsxx = New DataTable
        dt_gsxx.TableName = "公司信息"
        ds.Tables.Add(dt_gsxx) '填充公司信息表头
        dt_dj = New DataTable
        dt_dj.TableName = "单据汇总"
        ds.Tables.Add(dt_dj)

        '增加商店信息
        Prn_Fill_Gsxx(dt_gsxx)
        '填充数据
        Dt_Add_ColAndVal_Str(dt_dj, "打印时间", Now.ToString(OC_format_DateTime))

        sum_hjje = 0

        Dt_Add_ColAndVal_Str(dt_dj, "门店", cmbStoreName.Text)
        Dt_Add_ColAndVal_Str(dt_dj, "工号", cmbgh.Text)
        Dt_Add_ColAndVal_Str(dt_dj, "当班时间_起始", DTPrq1.Text)
        Dt_Add_ColAndVal_Str(dt_dj, "当班时间_终止", DTPrq2.Text)
        ' The printed record is whatever txtreport holds, so it is empty unless BtnFind has run.
        Dt_Add_ColAndVal_Str(dt_dj, "交班记录", txtreport.Text)

        frep = New Report
        frep.RegisterData(ds) '注册数据
        frep.PrintSettings.ShowDialog = False '打印之前不显示打印设置对话框
        ' Design mode uses _FrxFilename instead of the startup-folder template, and disposes the
        ' report after the designer closes.
        If _Edit_Flag = True Then
            frep.Load(_FrxFilename)
            frep.Design()
            frep.Dispose()
            Exit Sub
        End If
        frep.Load(Application.StartupPath & "\" & LOC_Str_PrnFile_Jbbb)
        frep.PrintSettings.ShowDialog = False
        ' A printer is assigned only when a receipt printer name is configured. The check call may
        ' clear the name, so it is tested again before use; otherwise the report's own printer
        ' setting stands.
        If LOC_Str_prn_lsd_printername <> "" Then
            Check_And_Update_Lsd_PrinterName()  '判断是否存在零售打印小票打印机名称
            If LOC_Str_prn_lsd_printername <> "" Then frep.PrintSettings.Printer = LOC_Str_prn_lsd_printername '若已定义小票打印机，那么，就是用小票打印机来打印
        End If
        frep.Print()
        frep.Dispose()
    End Sub
    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click, Btnclose2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens the menu of related reports at the cursor position.
    ''' </summary>
    Private Sub btnreport_Click(sender As Object, e As EventArgs) Handles btnreport.Click
        ContextMenuStrip1.Show(MousePosition.X, MousePosition.Y)
    End Sub

    ''' <summary>
    ''' Choosing "current shift" reloads the logged-in user's store, 工号 and times, and locks the
    ''' custom filter panel.
    ''' </summary>
    Private Sub opt_tj_cur_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles opt_tj_cur.CheckedChanged
        If opt_tj_cur.Checked = True Then
            dqxx()
            panfind.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Sets the store and 工号 to the logged-in user, the start to that 工号's login time, and the end
    ''' to Now.
    ''' </summary>
    Private Sub dqxx()
        '获取当前的门店名称
        cmbStoreName.Text = OC_Curr_StoreName

        '获取当前工号
        cmbgh.Text = OC_Curr_Gh

        '获取当前工号的登录时间
        Dim Rq1 As Date = Get_Gh_Enter_Sys_DateTime(cmbgh.Text)
        '没有登录记录(日志已清除)时从今天0点起
        DTPrq1.Value = IIf(Rq1 < DTPrq1.MinDate, Get_CurToday_DateAndTime000000(), Rq1)

        ' End time is the moment of the call, so reopening the current-shift option extends the
        ' range to now.
        DTPrq2.Value = Now

    End Sub

    ''' <summary>
    ''' The custom option unlocks panfind so the store, 工号 and dates can be edited.
    ''' </summary>
    Private Sub opt_tj_2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles opt_tj_2.CheckedChanged
        If opt_tj_2.Checked = True Then
            panfind.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a '...' SQL literal. Convert.ToString
    ''' turns Nothing and DBNull into an empty string.
    ''' </summary>
    Private Shared Function Sql_Quote(ByVal v As Object) As String
        Return Convert.ToString(v).Replace("'", "''")
    End Function
    ''' <summary>
    ''' 查询
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click, BtnFind2.Click
        ' Uses three readers: rs2 walks stores, rs walks each store's 工号, and rs3 is reused for
        ' three aggregate queries per 工号. Every line is appended to txtreport.
        Dim sqltext As String = ""
        Dim rs As OleDb.OleDbDataReader = Nothing
        Dim rs2 As OleDb.OleDbDataReader = Nothing
        Dim rs3 As OleDb.OleDbDataReader = Nothing
        Dim MinTotalSpan As Long '总分钟数
        Dim HourSpan As Long '小时
        Dim MinSpan As Long '剩余分钟数
        Dim dec_zh As Decimal = 0
        Dim dec_hj As Decimal = 0
        Dim hjrj As Decimal = 0
        Dim hjcj As Decimal = 0
        Dim hjhy As Decimal = 0
        Dim hjjs As Decimal = 0 '合计结算金额
        Dim lsd_Sum_xsje As Decimal = 0
        Dim lsd_Sum_xssl As Decimal = 0
        Dim lsd_Sum_thje As Decimal = 0
        Dim lsd_Sum_thsl As Decimal = 0
        Try
            If cmbStoreName.Text = "" Then
                MessageBox.Show("请先录入要统计的门店名称！" & vbCrLf & "说明:在菜单【基础数据维护】-【公司信息】窗口可以设置每台收银电脑的门店名称")
                Exit Sub
            End If
            ' "所有门店" lists every store found in 出入金记录; any other text restricts the list to that
            ' name.
            If cmbStoreName.Text = "" Or cmbStoreName.Text = "所有门店" Then
                sqltext = "select Distinct [门店名称] from [出入金记录] "
            Else
                sqltext = "select Distinct [门店名称] from [出入金记录] where [门店名称] like '" & cmbStoreName.Text.Replace("'", "''") & "'"
            End If
            CNmain.RunSql(sqltext, rs2)

            txtreport.Text = vbCrLf & " 零售交班报表"
            txtreport.Text &= vbCrLf & " "
            txtreport.Text &= vbCrLf & " 上班时间:" & Me.DTPrq1.Value.ToString
            txtreport.Text &= vbCrLf & " 下班时间:" & Me.DTPrq2.Value.ToString


            ' Worked example: 02:34 to 04:33 gives DateDiff 119 minutes, HourSpan Int(119/60)=1
            ' and MinSpan 119-60=59, so the report shows "01:59". "#00" pads hours to two digits
            ' but allows more, such as 125.
            MinTotalSpan = DateDiff(DateInterval.Minute, Me.DTPrq1.Value, Me.DTPrq2.Value)
            HourSpan = Int(MinTotalSpan / 60)
            MinSpan = MinTotalSpan - HourSpan * 60
            '上班时间：2:34  下班时间: 4：33
            txtreport.Text &= vbCrLf & " 当班时长:" & HourSpan.ToString("#00") & ":" & MinSpan.ToString("00")
            txtreport.Text &= vbCrLf & " 当班工号:" & OC_Curr_Gh
            txtreport.Text &= vbCrLf & " 打印时间:" & Now.ToString(OC_format_DateTime)

            Do While rs2.Read
                ' The store subtotal restarts for each store; dec_hj carries the grand total.
                dec_zh = 0

                sqltext = "select Distinct [工号] from [出入金记录] "
                ' Between is inclusive at both ends and uses the pickers' full date and time, not
                ' just the day.
                sqltext &= " where [日期] between ###" & Me.DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & Me.DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                sqltext &= " and [门店名称]='" & Sql_Quote(rs2.Item("门店名称")) & "'"
                ' An empty 工号 or "所有" leaves out the filter, so every 工号 with records in the store
                ' is listed.
                If cmbgh.Text <> "" And cmbgh.Text <> "所有" Then sqltext &= " and [工号]='" & cmbgh.Text.Replace("'", "''") & "'"
                ' The previous store's 工号 reader is closed before the variable is reused for the
                ' next store.
                If Not IsNothing(rs) Then rs.Close()
                CNmain.RunSql(sqltext, rs)
                ' A store with no records in the range prints nothing and adds nothing to the
                ' grand total.
                If rs.HasRows Then
                    txtreport.Text &= vbCrLf & " "
                    txtreport.Text &= vbCrLf & " " & Prn_FGX2
                    txtreport.Text &= vbCrLf & " "
                    txtreport.Text &= vbCrLf & " 门店名称:" & (rs2.Item("门店名称"))
                    txtreport.Text &= vbCrLf & " " & Prn_FGX
                    Do While rs.Read
                        ' Every figure restarts per 工号, so a type with no rows prints as zero.
                        hjrj = 0 '合计入金
                        hjhy = 0 '充值金额
                        hjcj = 0 '出金
                        lsd_Sum_xsje = 0
                        lsd_Sum_xssl = 0
                        lsd_Sum_thje = 0
                        lsd_Sum_thsl = 0

                        ' Gets one summed amount per document type for this 工号 and store; each
                        ' type matches at most one row because of the group by.
                        sqltext = "select 单据类型,sum([金额]) as [hjje] from [出入金记录] "
                        sqltext &= " where [日期] between ###" & Me.DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & Me.DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                        sqltext &= " and [工号]='" & Sql_Quote(rs.Item("工号")) & "' and [门店名称]='" & Sql_Quote(rs2.Item("门店名称")) & "'"
                        sqltext &= " group by 单据类型 "
                        If Not IsNothing(rs3) Then rs3.Close()
                        CNmain.RunSql(sqltext, rs3)
                        Do While rs3.Read
                            Select Case rs3.Item("单据类型")
                                Case YwDj_Type.Rj
                                    hjrj = rs3.Item("hjje")
                                Case YwDj_Type.Cj
                                    ' 出金 and 零售退货 sums are negated for display. A stored sum of
                                    ' -50 shows as 50 and is subtracted again at the subtotal.
                                    hjcj = rs3.Item("hjje") * (-1)
                                Case YwDj_Type.Lsd
                                    lsd_Sum_xsje = rs3.Item("hjje")
                                Case YwDj_Type.Lsthd
                                    lsd_Sum_thje = rs3.Item("hjje") * (-1)
                                Case YwDj_Type.Hycz
                                    hjhy = rs3.Item("hjje")
                            End Select
                        Loop

                        ' Quantities come from 零售总表, grouped by the 退货 column, whose values are 销售
                        ' or 退货. The returned quantity is negated in the same way as the amounts.
                        sqltext = "select 退货,sum([合计数量]) as [hjsl] from [零售总表] "
                        sqltext &= " where [日期] between ###" & Me.DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & Me.DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                        sqltext &= " and [工号]='" & Sql_Quote(rs.Item("工号")) & "' and [门店名称]='" & Sql_Quote(rs2.Item("门店名称")) & "'"
                        sqltext &= " group by 退货 "
                        If Not IsNothing(rs3) Then rs3.Close()
                        CNmain.RunSql(sqltext, rs3)
                        Do While rs3.Read
                            Select Case rs3.Item("退货")
                                Case "销售"
                                    lsd_Sum_xssl = rs3.Item("hjsl")
                                Case "退货"
                                    lsd_Sum_thsl = rs3.Item("hjsl") * (-1)
                            End Select
                        Loop

                        '组合文件
                        txtreport.Text &= vbCrLf & " 工号:" & (rs.Item("工号"))
                        txtreport.Text &= vbCrLf & " "
                        txtreport.Text &= vbCrLf & " 按业务类形分计:"
                        txtreport.Text &= vbCrLf & "   入金金额:" & hjrj.ToString(LOA_Str_dj_xsd)
                        txtreport.Text &= vbCrLf & "   出金金额:" & hjcj.ToString(LOA_Str_dj_xsd)
                        txtreport.Text &= vbCrLf & "   会员充值:" & hjhy.ToString(LOA_Str_dj_xsd)
                        txtreport.Text &= vbCrLf & "   销售金额:" & lsd_Sum_xsje.ToString(LOA_Str_dj_xsd)
                        txtreport.Text &= vbCrLf & "   销售数量:" & lsd_Sum_xssl.ToString(OC_format_Num)
                        txtreport.Text &= vbCrLf & "   退货金额:" & lsd_Sum_thje.ToString(LOA_Str_dj_xsd)
                        txtreport.Text &= vbCrLf & "   退货数量:" & lsd_Sum_thsl.ToString(OC_format_Num)
                        ' Worked example: 入金 100, sales 500, 出金 50, returns 20 and top-ups 30 give
                        ' 100+500-50-20+30 = 560 for this 工号, which equals the sum of the raw
                        ' signed amounts.
                        dec_zh += hjrj + lsd_Sum_xsje - hjcj - lsd_Sum_thje + hjhy

                        ' Settlement totals are limited to the same five document types used in
                        ' the subtotal, so other record types in 出入金记录 do not show here.
                        sqltext = "select 结算方式,sum([金额]) as [hjje] from [出入金记录] "
                        sqltext &= " where [日期] between ###" & Me.DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & Me.DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                        sqltext &= " and [工号]='" & Sql_Quote(rs.Item("工号")) & "' and [门店名称]='" & Sql_Quote(rs2.Item("门店名称")) & "'"
                        sqltext &= " and 单据类型 in ('" & YwDj_Type.Rj & "','" & YwDj_Type.Cj & "','" & YwDj_Type.Lsd & "','" & YwDj_Type.Lsthd & "','" & YwDj_Type.Hycz & "')"
                        sqltext &= " group by 结算方式 "
                        If Not IsNothing(rs3) Then rs3.Close()
                        CNmain.RunSql(sqltext, rs3)
                        ' The settlement section and the 交班人 signature line appear only when
                        ' settlement rows exist.
                        If rs3.HasRows Then
                            txtreport.Text &= vbCrLf & " "
                            txtreport.Text &= vbCrLf & " 按结算方式分计:"
                            Do While rs3.Read
                                txtreport.Text &= vbCrLf & "   " & rs3.Item("结算方式") & ":" & (CDec(rs3.Item("hjje")).ToString(LOA_Str_dj_xsd))
                            Loop
                            txtreport.Text &= vbCrLf & " "
                            txtreport.Text &= vbCrLf & " 交班人:____________"
                        End If

                        txtreport.Text &= vbCrLf & " " & Prn_FGX
                    Loop

                    ' Prints the store subtotal after all of its 工号, then adds it to the grand
                    ' total.
                    txtreport.Text &= vbCrLf & " " & "【" & (rs2.Item("门店名称")) & "】小计:" & dec_zh.ToString(LOA_Str_dj_xsd)

                    dec_hj += dec_zh
                End If
            Loop

            txtreport.Text &= vbCrLf & " "
            txtreport.Text &= vbCrLf & " " & Prn_FGX2
            txtreport.Text &= vbCrLf & " "
            txtreport.Text &= vbCrLf & " " & "全部总计:" & dec_hj.ToString(LOA_Str_dj_xsd)
        Catch ex As Exception
            ' On failure the text built so far stays in txtreport and no totals are appended.
            MessageBox.Show("统计失败！" & vbCrLf & ex.Message)
            Exit Sub
        Finally
            ' Runs whether the query succeeds or fails, so every reader that was opened gets
            ' closed.
            If Not IsNothing(rs) Then rs.Close()
            If Not IsNothing(rs2) Then rs2.Close()
            If Not IsNothing(rs3) Then rs3.Close()
        End Try
    End Sub
    ''' <summary>
    ''' 经营报表
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub 经营报表ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 经营报表ToolStripMenuItem.Click
        ' Opens the 经营报表 form modally.
        Dim f As frmreport_jybb
        f = New frmreport_jybb
        If f Is Nothing OrElse f.IsDisposed Then Exit Sub
        f.ShowDialog()
    End Sub
    ''' <summary>
    ''' Opens the 零售记录 search without blocking, copies this form's range and store into it, then
    ''' runs its search with those values.
    ''' </summary>
    Private Sub 零售记录ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 零售记录ToolStripMenuItem.Click
        Dim f As frmqt_find
        f = New frmqt_find
        If f Is Nothing OrElse f.IsDisposed Then Exit Sub
        f.Show()
        f.DTPrq1.Value = Me.DTPrq1.Value
        f.DTPrq2.Value = Me.DTPrq2.Value
        f.cmbStoreName.Text = Me.cmbStoreName.Text
        f.Find_sp("sql", "")
    End Sub
    ''' <summary>
    ''' Same pattern as above for the 出入金记录 search form.
    ''' </summary>
    Private Sub 出入金记录ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 出入金记录ToolStripMenuItem.Click
        Dim f As New frmqt_crj_find
        If f Is Nothing OrElse f.IsDisposed Then Exit Sub
        f.Show()
        f.DTPrq1.Value = DTPrq1.Value
        f.DTPrq2.Value = DTPrq2.Value
        f.cmbStoreName.Text = Me.cmbStoreName.Text
        f.Find_sp()
    End Sub

    Private Sub BtnHelp_Click(sender As Object, e As EventArgs) Handles BtnHelp.Click
        ' Opens the help topic for 零售交班.
        Show_Help("零售交班")
    End Sub
    ''' <summary>
    ''' 设置对帐退出系统的时候，form的状态;
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Set_ExitLS_DZ()
        ' If this changes the option, its handler runs dqxx and disables panfind; panfind is
        ' re-enabled below so only the dates remain editable.
        opt_tj_cur.Checked = True
        panopt.Visible = False '隐藏统计条件
        ' With the option panel hidden, the filter area shrinks to just the field panel.
        Me.Pan_find.Height = panfind.Height

        cmbStoreName.Text = OC_Curr_StoreName
        cmbgh.Text = OC_Curr_Gh

        ' Store and 工号 are locked to the logged-in user, while the dates stay editable.
        cmbStoreName.Enabled = False '当班
        cmbgh.Enabled = False
        panfind.Enabled = True
        DTPrq1.Enabled = True
        DTPrq2.Enabled = True
        ' Swaps the normal buttons for the reconcile buttons, and makes Esc close through
        ' Btnclose2.
        Pan_btn.Visible = False
        Pan_dzbtn.Visible = True
        Me.CancelButton = Btnclose2

        Panjbexit.Visible = True
        ' Runs the query immediately so the report is already filled when the form appears.
        BtnFind_Click(Me, Nothing)
    End Sub

    ''' <summary>
    ''' 对帐并退出系统
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btndz_Click(sender As System.Object, e As System.EventArgs) Handles btndz.Click
        ' Logs the reconcile-and-exit event for the current 工号, then returns OK to a caller that
        ' showed this form modally.
        Sysrec_Add(Now, OC_Curr_Gh, "对帐退出系统")
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
