' Month-end closing form that snapshots, as of the last second of a chosen month, stock quantity
' and cost amount per product and warehouse, each customer's receivable balance and each
' supplier's payable balance, and can undo the latest snapshot. BtnJz_Click turns the year and
' month spinners into a closing timestamp, then calls First_Jz when Get_Up_Jz_Date reports no
' earlier close, or Next_Jz otherwise. First_Jz works backwards from live totals by subtracting
' activity dated after the close. Next_Jz works forwards from the previous snapshot by adding
' activity between the two closes. Both collect results into parallel arrays before writing the
' 结帐表_ tables inside one CNmain transaction, and Clear_Val re-derives the spinners after every
' close or undo.
Option Compare Text

Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

Public Class frmjz
    ''' <summary>
    ''' When Check_Qx_Flag is True, the current employee's 结帐 permission is checked through
    ''' OC_Check_Ygqx, and Close is called if the check fails. Passing False skips the check
    ''' entirely.
    ''' </summary>
    Sub New(Optional Check_Qx_Flag As Boolean = True)

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        If Check_Qx_Flag Then
            If Not Mdl_相关函数_员工.OC_Check_Ygqx("结帐", True, "") Then
                Me.Close()
            Else

            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' The spinners are derived on every load, so they always start from the latest recorded close.
    ''' </summary>
    Private Sub frmjz_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Clear_Val()
    End Sub
    ''' <summary>
    ''' Chooses the month the next close must cover. With no close recorded, Get_Up_Jz_Date yields
    ''' the default Date, so the spinners show today's year and month and stay editable to pick the
    ''' first closing month. Otherwise they show the month after the last close and are locked, so
    ''' closes proceed one month at a time. Example: a last close in month 12 plus AddMonths(1)
    ''' lands in month 1 of the following year, so both spinners change.
    ''' </summary>
    Private Sub Clear_Val()
        Dim Default_Value As Date
        Default_Value = Get_Up_Jz_Date()
        '如果没有记录，则获取当前日期
        If Default_Value = #12:00:00 AM# Then
            NudYear.Value = ((Today.Year))
            NudMonth.Value = (Today.Month)
            NudYear.Enabled = True
            NudMonth.Enabled = True
        Else
            Default_Value = Default_Value.AddMonths(1)
            NudYear.Value = (Default_Value.Year)
            NudMonth.Value = (Default_Value.Month)
            NudYear.Enabled = False
            NudMonth.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal by doubling each apostrophe, so a'b becomes
    ''' a''b. Convert.ToString turns Nothing and DBNull into an empty string rather than failing.
    ''' </summary>
    Private Function Sql_Text(ByVal value As Object) As String
        Return Replace(Convert.ToString(value), "'", "''")
    End Function

    ''' <summary>
    ''' Setting DialogResult closes a form opened with ShowDialog, and the caller receives Cancel.
    ''' </summary>
    Private Sub btnclose_Click(sender As Object, e As EventArgs) Handles btnclose.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub BtnJz_Click(sender As Object, e As EventArgs) Handles BtnJz.Click
        Dim JzDate As Date
        Dim Next_Monty_First_Date As Date
        Dim Up_JzDate As Date
        Dim bl_suc As Boolean

        '如果是期初建帐状态的时候，不能结帐
        If LOA_Int_qcjz_flag = 1 Then
            MessageBox.Show("当前系统还在期初建帐状态，还没有结束期初，不能结帐！" & vbCrLf _
                         & "您可以在菜单【系统】-点击【结束期初】")
            Exit Sub
        End If
        ' Builds the 1st of the selected month from the spinners. The next steps move to the
        ' following month's 1st and subtract its Day, which is 1, to reach this month's last day.
        ' Example: month 2 of a leap year gives the 1st of month 3, minus 1 day, which is the
        ' 29th.
        JzDate = CDate(NudYear.Value.ToString() & "-" & NudMonth.Value.ToString() & "-1")
        '下一个月的第1号是什么日期
        Next_Monty_First_Date = JzDate.AddMonths(1)
        '推倒这个月的最后一天是什么时候
        JzDate = Next_Monty_First_Date.AddDays(0 - Next_Monty_First_Date.Day)
        '将最后一天的时间设置为23:59:59，保证QB_Get_Balance里面检索金额的时候
        '检索的范围是在1号0点到这个月月底23:59:59之间
        JzDate = CDate(JzDate.ToString(OC_format_Date) & " 23:59:59")

        ' Without an earlier close there is no snapshot to build on, so balances are derived from
        ' live totals. Otherwise the latest snapshot is rolled forward. Each routine shows its own
        ' error message and returns False on failure.
        Up_JzDate = Get_Up_Jz_Date()
        If Up_JzDate = #12:00:00 AM# Then
            bl_suc = First_Jz(JzDate)
        Else
            bl_suc = Next_Jz(JzDate)
        End If


        ' Re-deriving the spinners after success moves and locks them to the month after the one
        ' just closed.
        If bl_suc Then
            MessageBox.Show("结帐成功")
            Clear_Val()
        End If
    End Sub

    ''' <summary>
    ''' Builds the first snapshot by rewinding live figures: the closing value is the current total
    ''' minus everything dated after Jz_Date. Each counter starts at -1 and holds the index of the
    ''' last filled slot. An empty source therefore leaves it at -1 and its arrays Nothing, and the
    ''' later For 0 To -1 loops run zero times. Reading happens before BeginTransaction, so a read
    ''' failure returns False without writing anything.
    ''' </summary>
    Private Function First_Jz(ByVal Jz_Date As Date) As Boolean
        Dim reader As OleDb.OleDbDataReader = Nothing
        Dim reader_2 As OleDb.OleDbDataReader = Nothing

        Me.Cursor = Cursors.WaitCursor

        Dim i_gdyk_ps As Long = -1
        Dim strary_jzb_Sp_Code() As String
        Dim strary_jzb_Ck() As String

        Dim CurryArr_Jzb_Db_gdyk_slye() As Decimal
        Dim CurryArr_Jzb_Db_gdyk_jeye() As Decimal

        Dim i_dystj_ps As Long = -1
        Dim strary_kh_Code() As String

        Dim CurryArr_Jzb_kh_byye() As Decimal

        Dim i_gys_ps As Long = -1
        Dim strary_gys_Code() As String

        Dim CurryArr_Jzb_gys_byye() As Decimal


        Dim SQL, SQL2 As String

        Dim i As Integer
        Try
            '库存商品结帐
            For i = 0 To SysVal_Ck_Info.GetUpperBound(0)
                SQL = "select 商品编号,sum(数量) as 数量 from spyscmb where 仓库='" & Sql_Text(SysVal_Ck_Info(i).CkName) & "' group by 商品编号"
                ' Current stock is valued at each product's present 成本单价 from 新商品信息. The left join
                ' keeps stock rows even when the product has no row there.
                SQL = "select  ck.商品编号, ck.数量,sp.成本单价, ck.数量 * sp.成本单价  as 金额  from (" & SQL & ") ck left join 新商品信息 sp " & _
                        "  on ck.商品编号=sp.商品编号 "
                SQL2 = "select 商品编号,sum(数量) as 动态数量,sum(成本金额) as 动态成本金额  from 库存动态表 "
                SQL2 &= " where 日期 > ###" & Jz_Date.ToString(OC_format_DateTime) & "### and 仓库='" & Sql_Text(SysVal_Ck_Info(i).CkName) & "'"
                SQL2 &= " group by 商品编号"
                ' Movements dated after the close are summed per product and left-joined, so a
                ' product without later movements gets null 动态数量 and 动态成本金额.
                SQL = "select ck.商品编号,ck.数量,dtb.动态数量,ck.金额,dtb.动态成本金额 from (" & SQL & ") as ck" & _
                    " left join (" & SQL2 & ") as dtb on ck.商品编号=dtb.商品编号"
                ' The same reader variable is reused for every query, so the previous reader is
                ' closed before RunSql fills it again.
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
                CNmain.RunSql(SQL, reader)
                While reader.Read
                    ' Only products whose rewound quantity is non-zero are stored. Example: 50 on
                    ' hand and 20 units of later movements leave 30. With cost price 4, the amount
                    ' is 50 × 4 = 200, and later cost amounts of 80 leave 120.
                    If OC_DbFiledVal_Ret_DecimalVal(reader.Item("数量")) - OC_DbFiledVal_Ret_DecimalVal(reader.Item("动态数量")) <> 0 Then
                        i_gdyk_ps += 1
                        ReDim Preserve strary_jzb_Sp_Code(i_gdyk_ps)
                        ReDim Preserve strary_jzb_Ck(i_gdyk_ps)
                        ReDim Preserve CurryArr_Jzb_Db_gdyk_slye(i_gdyk_ps)
                        ReDim Preserve CurryArr_Jzb_Db_gdyk_jeye(i_gdyk_ps)
                        strary_jzb_Sp_Code(i_gdyk_ps) = reader("商品编号")
                        strary_jzb_Ck(i_gdyk_ps) = SysVal_Ck_Info(i).CkName
                        CurryArr_Jzb_Db_gdyk_slye(i_gdyk_ps) = OC_DbFiledVal_Ret_DecimalVal(reader.Item("数量")) - OC_DbFiledVal_Ret_DecimalVal(reader.Item("动态数量"))
                        CurryArr_Jzb_Db_gdyk_jeye(i_gdyk_ps) = OC_DbFiledVal_Ret_DecimalVal(reader.Item("金额")) - OC_DbFiledVal_Ret_DecimalVal(reader.Item("动态成本金额"))
                    End If
                End While

            Next
            '库存商品结帐完毕
            '客户帐结帐 =============================================================
            SQL2 = "select 单位类型_单位编号 as 客户编号,sum(单据金额-收款金额-去零金额-从预收款中扣除) as 收款金额  from 收款单"
            SQL2 &= "  where 日期 > ###" & Jz_Date.ToString(OC_format_DateTime) & "### and 单位类型='客户' "
            SQL2 &= " group by 单位类型_单位编号"
            ' Every customer gets a row, even with a zero balance. The current receivable is
            ' 总金额-已收款-已预收-总去零. The subquery sums 单据金额-收款金额-去零金额-从预收款中扣除 over 收款单 rows of type 客户
            ' dated after the close, and subtracting that sum rewinds the balance. Example:
            ' current 900 and later documents netting 400 give 500.
            SQL = "select kh.客户编号,(kh.总金额-kh.已收款-kh.已预收-kh.总去零) as 当前应收, skd.收款金额  from 客户信息 kh left join (" & SQL2 & ") skd on kh.客户编号=skd.客户编号"
            If Not IsNothing(reader) Then
                reader.Close()
            End If
            CNmain.RunSql(SQL, reader)
            While reader.Read
                i_dystj_ps += 1
                ReDim Preserve strary_kh_Code(i_dystj_ps)
                ReDim Preserve CurryArr_Jzb_kh_byye(i_dystj_ps)
                strary_kh_Code(i_dystj_ps) = reader.Item("客户编号")
                CurryArr_Jzb_kh_byye(i_dystj_ps) = OC_DbFiledVal_Ret_DecimalVal(reader("当前应收")) - OC_DbFiledVal_Ret_DecimalVal(reader("收款金额"))

            End While
            '客户帐结帐完毕 =============================================================

            '供应商帐结帐 =============================================================
            SQL2 = "select 单位类型_单位编号 as 供应商编号,sum(单据金额-付款金额-去零金额-从预付款中扣除) as 付款金额  from 付款单 "
            SQL2 &= " where 日期 > ###" & Jz_Date.ToString(OC_format_DateTime) & "### and 单位类型='供应商' "
            SQL2 &= " group by 单位类型_单位编号"
            ' Mirrors the customer step with 供应商信息 and 付款单 rows of type 供应商. The alias kh is
            ' reused here for the supplier table.
            SQL = "select kh.供应商编号,(kh.总金额-kh.已付款-kh.已预付-kh.总去零) as 当前应付, skd.付款金额  from 供应商信息 kh left join (" & SQL2 & ") skd on kh.供应商编号=skd.供应商编号"
            If Not IsNothing(reader) Then
                reader.Close()
            End If
            CNmain.RunSql(SQL, reader)
            While reader.Read
                i_gys_ps += 1
                ReDim Preserve strary_gys_Code(i_gys_ps)
                ReDim Preserve CurryArr_Jzb_gys_byye(i_gys_ps)
                strary_gys_Code(i_gys_ps) = reader.Item("供应商编号")
                CurryArr_Jzb_gys_byye(i_gys_ps) = OC_DbFiledVal_Ret_DecimalVal(reader("当前应付")) - OC_DbFiledVal_Ret_DecimalVal(reader("付款金额"))

            End While
            '供应商帐结帐完毕 =============================================================

        Catch ex As Exception
            ' A read failure restores the cursor and returns False. The Finally block still closes
            ' the readers, and nothing has been written yet.
            Me.Cursor = Cursors.Default
            MessageBox.Show("结帐失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(reader) Then
                reader.Close()
            End If
            If Not IsNothing(reader_2) Then
                reader_2.Close()
            End If
        End Try
        ' All inserts for this close share one transaction, so a failure part-way leaves no
        ' partial snapshot.
        CNmain.BeginTransaction()

        Try

            Dim SQL_X As String
            Dim i_ps As Integer
            ' Codes and warehouse names pass through Sql_Text, while the Decimal balances are
            ' concatenated straight into the VALUES list as numbers.
            For i_ps = 0 To CInt(i_gdyk_ps)
                SQL_X = "insert into 结帐表_商品 (结帐日期,商品编号,仓库,结余数量,结余金额) values ('" & _
                        Jz_Date.ToString(OC_format_DateTime) & "','" & _
                        Sql_Text(strary_jzb_Sp_Code(i_ps)) & "','" & _
                        Sql_Text(strary_jzb_Ck(i_ps)) & "'," & _
                        CurryArr_Jzb_Db_gdyk_slye(i_ps) & "," & _
                        CurryArr_Jzb_Db_gdyk_jeye(i_ps) & ")"
                CNmain.RunSql(SQL_X)
            Next

            For i_ps = 0 To CInt(i_dystj_ps)
                SQL_X = "insert into 结帐表_客户 (结帐日期,客户编号,结余金额) values ('" & _
                        Jz_Date.ToString(OC_format_DateTime) & "','" & _
                        Sql_Text(strary_kh_Code(i_ps)) & "'," & _
                        CurryArr_Jzb_kh_byye(i_ps) & ")"
                CNmain.RunSql(SQL_X)

            Next
            For i_ps = 0 To CInt(i_gys_ps)
                SQL_X = "insert into 结帐表_供应商 (结帐日期,供应商编号,结余金额) values ('" & _
                        Jz_Date.ToString(OC_format_DateTime) & "','" & _
                        Sql_Text(strary_gys_Code(i_ps)) & "'," & _
                        CurryArr_Jzb_gys_byye(i_ps) & ")"
                CNmain.RunSql(SQL_X)

            Next

            ' The 结帐表_日期 row stores the close date, the time the close ran and the current
            ' employee number. Every row of this close carries the same Jz_Date string, which is
            ' what Del_Jz later matches on.
            SQL_X = "insert into 结帐表_日期(结帐日期,发生时间,工号) values ('" & _
                        Jz_Date.ToString(OC_format_DateTime) & "','" & _
                        Now.ToString(OC_format_DateTime) & "','" & Sql_Text(Mdl_全局变量.OC_Curr_Gh) & "')"
            CNmain.RunSql(SQL_X)



            Sysrec_Add(Now, Mdl_全局变量.OC_Curr_Gh, "结帐" & Jz_Date.ToString(OC_format_DateTime))
            CNmain.Commit()

            Me.Cursor = Cursors.Default

            Return True
        Catch ex As Exception


            Me.Cursor = Cursors.Default
            ' Rollback discards every insert of this close before the error is shown and False is
            ' returned.
            CNmain.Rollback()
            MsgBox("结帐失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(reader) Then
                reader.Close()
            End If
            If Not IsNothing(reader_2) Then
                reader_2.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Builds a snapshot by rolling the previous one forward. Each new value is the previous
    ''' balance plus activity dated after the previous close and up to and including Jz_Date. It
    ''' uses the same parallel arrays and -1 counters as First_Jz and likewise finishes all reading
    ''' before opening the transaction.
    ''' </summary>
    Private Function Next_Jz(ByVal Jz_Date As Date) As Boolean
        Dim reader As OleDb.OleDbDataReader = Nothing
        Dim reader_2 As OleDb.OleDbDataReader = Nothing

        Me.Cursor = Cursors.WaitCursor
        '====================================================================
        Dim i_gdyk_ps As Long = -1
        Dim strary_jzb_Sp_Code() As String
        Dim strary_jzb_Ck() As String

        Dim CurryArr_Jzb_Db_gdyk_slye() As Decimal
        Dim CurryArr_Jzb_Db_gdyk_jeye() As Decimal

        Dim i_dystj_ps As Long = -1
        Dim strary_kh_Code() As String

        Dim CurryArr_Jzb_kh_byye() As Decimal

        Dim i_gys_ps As Long = -1
        Dim strary_gys_Code() As String

        Dim CurryArr_Jzb_gys_byye() As Decimal

        '====================================================================

        Dim SQL, SQL2 As String
        Dim Up_JzDate As Date = Get_Up_Jz_Date()

        Try
            '库存商品结帐==========================================================================================
            SQL = "select  商品编号,仓库,结余数量,结余金额 from  结帐表_商品 where 结帐日期=###" & (Up_JzDate.ToString(OC_format_DateTime) & "###")
            If Not IsNothing(reader) Then
                reader.Close()
            End If
            CNmain.RunSql(SQL, reader)
            While reader.Read
                i_gdyk_ps += 1
                ReDim Preserve strary_jzb_Sp_Code(i_gdyk_ps)

                ReDim Preserve strary_jzb_Ck(i_gdyk_ps)

                ReDim Preserve CurryArr_Jzb_Db_gdyk_slye(i_gdyk_ps)

                ReDim Preserve CurryArr_Jzb_Db_gdyk_jeye(i_gdyk_ps)

                strary_jzb_Sp_Code(i_gdyk_ps) = reader("商品编号")
                strary_jzb_Ck(i_gdyk_ps) = reader("仓库")
                CurryArr_Jzb_Db_gdyk_slye(i_gdyk_ps) = reader("结余数量")
                CurryArr_Jzb_Db_gdyk_jeye(i_gdyk_ps) = reader("结余金额")
            End While
            ' Period movements are grouped by product and warehouse together, not queried one
            ' warehouse at a time as in First_Jz.
            SQL2 = "select 商品编号,仓库,sum(数量) as 动态数量,sum(成本金额) as 动态成本金额  from 库存动态表 "
            SQL2 &= " where 日期 > ###" & Up_JzDate.ToString(OC_format_DateTime) & "### and 日期 <= ###" & Jz_Date.ToString(OC_format_DateTime) & "###"
            SQL2 &= " group by 商品编号,仓库"

            Dim Bl_System_flag As Boolean
            Dim i_ck As Integer
            If Not IsNothing(reader) Then
                reader.Close()
            End If
            CNmain.RunSql(SQL2, reader)
            While reader.Read
                Bl_System_flag = False
                '先在已有的帐里面找，如果有则累加起来
                For i_ck = 0 To CInt(i_gdyk_ps)
                    If strary_jzb_Ck(i_ck) = reader("仓库") And _
                       strary_jzb_Sp_Code(i_ck) = reader("商品编号") Then
                        ' Example: a previous 30 units and 120 amount, plus period movements of 10
                        ' units and 45 amount, give 40 and 165.
                        CurryArr_Jzb_Db_gdyk_slye(i_ck) += reader("动态数量")
                        CurryArr_Jzb_Db_gdyk_jeye(i_ck) += reader("动态成本金额")
                        Bl_System_flag = True
                        Exit For
                    End If
                Next
                If Not Bl_System_flag Then
                    ' A product and warehouse pair with no earlier snapshot row is added only when
                    ' its period quantity is non-zero, the same rule First_Jz applies.
                    If reader("动态数量") <> 0 Then
                        i_gdyk_ps += 1
                        ReDim Preserve strary_jzb_Sp_Code(i_gdyk_ps)
                        ReDim Preserve strary_jzb_Ck(i_gdyk_ps)
                        ReDim Preserve CurryArr_Jzb_Db_gdyk_slye(i_gdyk_ps)
                        ReDim Preserve CurryArr_Jzb_Db_gdyk_jeye(i_gdyk_ps)
                        strary_jzb_Sp_Code(i_gdyk_ps) = reader("商品编号")
                        strary_jzb_Ck(i_gdyk_ps) = reader("仓库")
                        CurryArr_Jzb_Db_gdyk_slye(i_gdyk_ps) = reader("动态数量")
                        CurryArr_Jzb_Db_gdyk_jeye(i_gdyk_ps) = reader("动态成本金额")
                    End If

                End If
            End While
            '库存商品结帐完毕=======================================================================================
            '客户帐结帐================================================================================
            SQL2 = "select 单位类型_单位编号 as 客户编号,sum(单据金额-收款金额-去零金额-从预收款中扣除) as 收款金额  from 收款单 "
            SQL2 &= " where 日期 > ###" & Up_JzDate.ToString(OC_format_DateTime) & "### and 日期 <= ###" & Jz_Date.ToString(OC_format_DateTime) & "### and 单位类型='客户' "
            SQL2 &= " group by 单位类型_单位编号"

            SQL = "select  客户编号,结余金额 from  结帐表_客户 where 结帐日期=###" & (Up_JzDate.ToString(OC_format_DateTime) & "###")
            ' Starts from 客户信息 so customers created after the previous close still get a row. For
            ' them, 结余金额 comes back null from the left join.
            SQL = "select kh.客户编号,jzb.结余金额 from 客户信息 kh left join (" & SQL & ") as jzb on kh.客户编号=jzb.客户编号"

            SQL = "select kh.客户编号,kh.结余金额,dtb.收款金额  from (" & SQL & ") as kh left join (" & SQL2 & ") dtb on kh.客户编号=dtb.客户编号"

            If Not IsNothing(reader) Then
                reader.Close()
            End If
            CNmain.RunSql(SQL, reader)

            While reader.Read
                i_dystj_ps += 1
                ReDim Preserve strary_kh_Code(i_dystj_ps)
                ReDim Preserve CurryArr_Jzb_kh_byye(i_dystj_ps)
                strary_kh_Code(i_dystj_ps) = reader.Item("客户编号")
                ' Example: a previous balance of 500 plus two documents in the period, each
                ' netting 200, gives 900.
                CurryArr_Jzb_kh_byye(i_dystj_ps) = OC_DbFiledVal_Ret_DecimalVal(reader("结余金额")) + OC_DbFiledVal_Ret_DecimalVal(reader("收款金额"))

            End While

            '新供应商帐结帐========================================================================================================================================================
            SQL2 = "select 单位类型_单位编号 as 供应商编号,sum(单据金额-付款金额-去零金额-从预付款中扣除) as 付款金额  from 付款单 "
            SQL2 &= " where 日期 > ###" & Up_JzDate.ToString(OC_format_DateTime) & "### and 日期 <= ###" & Jz_Date.ToString(OC_format_DateTime) & "### and 单位类型='供应商' "
            SQL2 &= " group by 单位类型_单位编号"

            SQL = "select  供应商编号,结余金额 from  结帐表_供应商 where 结帐日期=###" & (Up_JzDate.ToString(OC_format_DateTime) & "###")
            SQL = "select gys.供应商编号,jzb.结余金额 from 供应商信息 gys left join (" & SQL & ") as jzb on gys.供应商编号=jzb.供应商编号"

            ' Mirrors the customer step for suppliers: previous 结帐表_供应商 balance plus period 付款单
            ' nets, starting from 供应商信息.
            SQL = "select gys.供应商编号,gys.结余金额,dtb.付款金额   from (" & SQL & ") as gys left join (" & SQL2 & ") dtb on gys.供应商编号=dtb.供应商编号"
            If Not IsNothing(reader) Then
                reader.Close()
            End If
            CNmain.RunSql(SQL, reader)
            While reader.Read
                i_gys_ps += 1
                ReDim Preserve strary_gys_Code(i_gys_ps)
                ReDim Preserve CurryArr_Jzb_gys_byye(i_gys_ps)
                strary_gys_Code(i_gys_ps) = reader.Item("供应商编号")
                CurryArr_Jzb_gys_byye(i_gys_ps) = OC_DbFiledVal_Ret_DecimalVal(reader("结余金额")) + OC_DbFiledVal_Ret_DecimalVal(reader("付款金额"))

            End While
            '供应商帐结帐完成===============================================================================================================================================

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("结帐失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(reader) Then
                reader.Close()
            End If
            If Not IsNothing(reader_2) Then
                reader_2.Close()
            End If

        End Try
        ' As in First_Jz, all inserts run in one transaction and are rolled back together on
        ' error.
        CNmain.BeginTransaction()

        Try

            Dim SQL_X As String
            Dim i_ps As Integer
            For i_ps = 0 To CInt(i_gdyk_ps)
                SQL_X = "insert into 结帐表_商品 (结帐日期,商品编号,仓库,结余数量,结余金额) values ('" & _
                         Jz_Date.ToString(OC_format_DateTime) & "','" & _
                       Sql_Text(strary_jzb_Sp_Code(i_ps)) & "','" & _
                       Sql_Text(strary_jzb_Ck(i_ps)) & "'," & _
                       CurryArr_Jzb_Db_gdyk_slye(i_ps) & "," & _
                       CurryArr_Jzb_Db_gdyk_jeye(i_ps) & ")"
                CNmain.RunSql(SQL_X)
            Next

            For i_ps = 0 To CInt(i_dystj_ps)
                SQL_X = "insert into 结帐表_客户 (结帐日期,客户编号,结余金额) values ('" & _
                        Jz_Date.ToString(OC_format_DateTime) & "','" & _
                        Sql_Text(strary_kh_Code(i_ps)) & "'," & _
                        CurryArr_Jzb_kh_byye(i_ps) & ")"
                CNmain.RunSql(SQL_X)

            Next
            For i_ps = 0 To CInt(i_gys_ps)
                SQL_X = "insert into 结帐表_供应商 (结帐日期,供应商编号,结余金额) values ('" & _
                        Jz_Date.ToString(OC_format_DateTime) & "','" & _
                        Sql_Text(strary_gys_Code(i_ps)) & "'," & _
                        CurryArr_Jzb_gys_byye(i_ps) & ")"
                CNmain.RunSql(SQL_X)

            Next

            SQL_X = "insert into 结帐表_日期(结帐日期,发生时间,工号) values ('" & _
                        Jz_Date.ToString(OC_format_DateTime) & "','" & _
                        Now.ToString(OC_format_DateTime) & "','" & Sql_Text(Mdl_全局变量.OC_Curr_Gh) & "')"
            CNmain.RunSql(SQL_X)


            Sysrec_Add(Now, Mdl_全局变量.OC_Curr_Gh, "结帐" & Jz_Date.ToString(OC_format_DateTime))
            CNmain.Commit()

            Me.Cursor = Cursors.Default
            Return True
        Catch ex As Exception


            Me.Cursor = Cursors.Default
            CNmain.Rollback()
            MsgBox("结帐失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(reader) Then
                reader.Close()
            End If
            If Not IsNothing(reader_2) Then
                reader_2.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Rolls the previous snapshot forward like Next_Jz, but writes while reading, inside a
    ''' transaction opened before the first query. It copies the previous product rows to Jz_Date.
    ''' Then, for each period movement, it either adds the movement to the existing Jz_Date row or
    ''' inserts a new row regardless of quantity. Customer and supplier rows are inserted directly
    ''' from their joined queries.
    ''' </summary>
    Private Function old_Next_Jz(ByVal Jz_Date As Date) As Boolean
        Dim reader As OleDb.OleDbDataReader = Nothing
        Dim reader_2 As OleDb.OleDbDataReader = Nothing

        Me.Cursor = Cursors.WaitCursor


        CNmain.BeginTransaction()

        Try
            Dim SQL, SQL2 As String
            Dim Up_JzDate As Date = Get_Up_Jz_Date()


            SQL = "select  商品编号,仓库,结余数量,结余金额 from  结帐表_商品 where 结帐日期=###" & (Up_JzDate.ToString(OC_format_DateTime) & "###")
            If Not IsNothing(reader) Then
                reader.Close()
            End If
            CNmain.RunSql(SQL, reader)
            Dim SQL_X As String
            While reader.Read

                SQL_X = "insert into 结帐表_商品 (结帐日期,商品编号,仓库,结余数量,结余金额) values ('" & _
                        Jz_Date.ToString(OC_format_DateTime) & "','" & _
                        Sql_Text(reader.Item("商品编号")) & "','" & _
                        Sql_Text(reader.Item("仓库")) & "'," & _
                        reader.Item("结余数量") & "," & _
                        reader.Item("结余金额") & ")"

                CNmain.RunSql(SQL_X)
            End While


            SQL2 = "select 商品编号,仓库,sum(数量) as 动态数量,sum(成本金额) as 动态成本金额  from 库存动态表 "
            SQL2 &= " where 日期 > ###" & Up_JzDate.ToString(OC_format_DateTime) & "### and 日期 <= ###" & Jz_Date.ToString(OC_format_DateTime) & "###"
            SQL2 &= " group by 商品编号,仓库"
            If Not IsNothing(reader) Then
                reader.Close()
            End If
            ' Prints the movement query to the console output before running it.
            Console.WriteLine(SQL2)
            CNmain.RunSql(SQL2, reader)

            While reader.Read
                SQL = "select  商品编号,仓库,结余数量,结余金额 from  结帐表_商品 "
                SQL &= " where 结帐日期=###" & (Jz_Date.ToString(OC_format_DateTime) & "### and 商品编号='" & Sql_Text(reader.Item("商品编号")) & "' and 仓库='" & Sql_Text(reader.Item("仓库")) & "'")
                If Not IsNothing(reader_2) Then
                    reader_2.Close()
                End If
                CNmain.RunSql(SQL, reader_2)
                ' reader_2 runs while reader is still iterating. HasRows tells whether this
                ' product and warehouse already has a Jz_Date row from the copy step above.
                If reader_2.HasRows Then
                    reader_2.Read()
                    SQL_X = "update 结帐表_商品 set  结余数量=结余数量+" & reader.Item("动态数量") & " , 结余金额=结余金额+" & reader.Item("动态成本金额")
                    SQL_X &= " where 结帐日期=###" & (Jz_Date.ToString(OC_format_DateTime) & "### and 商品编号='" & Sql_Text(reader.Item("商品编号")) & "' and 仓库='" & Sql_Text(reader.Item("仓库")) & "'")
                    CNmain.RunSql(SQL_X)
                Else
                    SQL_X = "insert into 结帐表_商品 (结帐日期,商品编号,仓库,结余数量,结余金额) values ('" & _
                            Jz_Date.ToString(OC_format_DateTime) & "','" & _
                            Sql_Text(reader.Item("商品编号")) & "','" & _
                            Sql_Text(reader.Item("仓库")) & "'," & _
                            OC_DbFiledVal_Ret_DecimalVal(reader.Item("动态数量")) & "," & _
                            OC_DbFiledVal_Ret_DecimalVal(reader.Item("动态成本金额")) & ")"
                    CNmain.RunSql(SQL_X)
                End If

            End While


            SQL2 = "select 单位类型_单位编号 as 客户编号,sum(单据金额-收款金额-去零金额-从预收款中扣除) as 收款金额  from 收款单 "
            SQL2 &= " where 日期 > ###" & Up_JzDate.ToString(OC_format_DateTime) & "### and 日期 <= ###" & Jz_Date.ToString(OC_format_DateTime) & "### and 单位类型='客户' "
            SQL2 &= " group by 单位类型_单位编号"


            SQL = "select  客户编号,结余金额 from  结帐表_客户 where 结帐日期=###" & (Up_JzDate.ToString(OC_format_DateTime) & "###")
            SQL = "select kh.客户编号,jzb.结余金额 from 客户信息 kh left join (" & SQL & ") as jzb on kh.客户编号=jzb.客户编号"

            SQL = "select kh.客户编号,kh.结余金额,dtb.收款金额  from (" & SQL & ") as kh left join (" & SQL2 & ") dtb on kh.客户编号=dtb.客户编号"

            If Not IsNothing(reader) Then
                reader.Close()
            End If
            CNmain.RunSql(SQL, reader)

            While reader.Read
                SQL_X = "insert into 结帐表_客户 (结帐日期,客户编号,结余金额) values ('" & _
                        Jz_Date.ToString(OC_format_DateTime) & "','" & _
                        Sql_Text(reader.Item("客户编号")) & "'," & _
                        OC_DbFiledVal_Ret_DecimalVal(reader.Item("结余金额")) + OC_DbFiledVal_Ret_DecimalVal(reader.Item("收款金额")) & ")"
                CNmain.RunSql(SQL_X)
            End While

            SQL2 = "select 单位类型_单位编号 as 供应商编号,sum(单据金额-付款金额-去零金额-从预付款中扣除) as 付款金额  from 付款单 "
            SQL2 &= " where 日期 > ###" & Up_JzDate.ToString(OC_format_DateTime) & "### and 日期 <= ###" & Jz_Date.ToString(OC_format_DateTime) & "### and 单位类型='供应商' "
            SQL2 &= " group by 单位类型_单位编号"


            SQL = "select  供应商编号,结余金额 from  结帐表_供应商 where 结帐日期=###" & (Up_JzDate.ToString(OC_format_DateTime) & "###")
            SQL = "select gys.供应商编号,jzb.结余金额 from 供应商信息 gys left join (" & SQL & ") as jzb on gys.供应商编号=jzb.供应商编号"

            SQL = "select gys.供应商编号,gys.结余金额,dtb.付款金额   from (" & SQL & ") as gys left join (" & SQL2 & ") dtb on gys.供应商编号=dtb.供应商编号"
            If Not IsNothing(reader) Then
                reader.Close()
            End If
            CNmain.RunSql(SQL, reader)

            While reader.Read
                SQL_X = "insert into 结帐表_供应商 (结帐日期,供应商编号,结余金额) values ('" & _
                        Jz_Date.ToString(OC_format_DateTime) & "','" & _
                        Sql_Text(reader.Item("供应商编号")) & "'," & _
                        OC_DbFiledVal_Ret_DecimalVal(reader.Item("结余金额")) + OC_DbFiledVal_Ret_DecimalVal(reader.Item("付款金额")) & ")"
                CNmain.RunSql(SQL_X)
            End While


            SQL_X = "insert into 结帐表_日期(结帐日期,发生时间,工号) values ('" & _
                         Jz_Date.ToString(OC_format_DateTime) & "','" & _
                         Now.ToString(OC_format_DateTime) & "','" & Sql_Text(Mdl_全局变量.OC_Curr_Gh) & "')"
            CNmain.RunSql(SQL_X)


            Sysrec_Add(Now, Mdl_全局变量.OC_Curr_Gh, "结帐" & Jz_Date.ToString(OC_format_DateTime))
            CNmain.Commit()

            Me.Cursor = Cursors.Default
            Return True
        Catch ex As Exception


            Me.Cursor = Cursors.Default
            CNmain.Rollback()
            MsgBox("结帐失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(reader) Then
                reader.Close()
            End If
            If Not IsNothing(reader_2) Then
                reader_2.Close()
            End If

        End Try
    End Function

    ''' <summary>
    ''' Undoes the latest close by deleting, from all four snapshot tables, every row whose 结帐日期
    ''' equals the date Get_Up_Jz_Date returns. A 撤消结帐 log entry is added, and everything runs in
    ''' one transaction that is rolled back on error.
    ''' </summary>
    Private Function Del_Jz() As Boolean

        CNmain.BeginTransaction()
        Try
            Dim SQL As String
            Dim CurryJz_Date As Date = Get_Up_Jz_Date()
            SQL = "delete * from  结帐表_商品 where 结帐日期=###" & (CurryJz_Date.ToString(OC_format_DateTime) & "###")
            CNmain.RunSql(SQL)

            SQL = "delete * from  结帐表_客户 where 结帐日期=###" & (CurryJz_Date.ToString(OC_format_DateTime) & "###")
            CNmain.RunSql(SQL)

            SQL = "delete * from  结帐表_供应商 where 结帐日期=###" & (CurryJz_Date.ToString(OC_format_DateTime) & "###")
            CNmain.RunSql(SQL)

            SQL = "delete * from  结帐表_日期 where 结帐日期=###" & (CurryJz_Date.ToString(OC_format_DateTime) & "###")
            CNmain.RunSql(SQL)

            Sysrec_Add(Now, Mdl_全局变量.OC_Curr_Gh, "撤消结帐" & CurryJz_Date.ToString(OC_format_DateTime))
            CNmain.Commit()
            Return True
        Catch ex As Exception
            CNmain.Rollback()
            MsgBox("撤消结帐失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Asks for confirmation, showing the year padded to four digits and the month to two.
    ''' MessageBox.Show returns a DialogResult, and DialogResult.No and MsgBoxResult.No share the
    ''' value 7, so the comparison with vbNo detects the No button.
    ''' </summary>
    Private Sub BtnDel_Click(sender As Object, e As EventArgs) Handles BtnDel.Click
        Dim Curr_JzDate As Date
        Dim myMsgBoxResult As MsgBoxResult
        Curr_JzDate = Get_Up_Jz_Date()
        If Curr_JzDate = #12:00:00 AM# Then
            MessageBox.Show("结帐记录已全部被撤消！")
            Exit Sub
        Else
            myMsgBoxResult = MessageBox.Show("您确认要删除上一次的结帐吗？" & vbCrLf & "上次结帐日期:" & Curr_JzDate.Year.ToString("0000") & "年" & Curr_JzDate.Month.ToString("00") & "月", "提示", MessageBoxButtons.YesNo)
            If myMsgBoxResult = vbNo Then
                Exit Sub
            End If
        End If
        If Del_Jz() Then
            MessageBox.Show("撤消结帐成功！")
            ' Re-deriving the spinners moves them to the month after the now-latest close, or to
            ' today's month and unlocked when no close remains.
            Clear_Val()
        End If
    End Sub

End Class
