Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyDJ.Mdl_金额_收款单_付款单
Imports WindowsApplication1.MyDJBH.Mdl_单据编号
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyRunTimes
Imports WindowsApplication1.ExcelProc
Imports WindowsApplication1.OffLineSale
Imports WindowsApplication1.MyYgxx
''' <summary>
''' Holds one member record in the public field Hyxx, and most public methods read or write through
''' it. HY_Read fills it, while HY_Add and HY_Chg write it back. The other methods query or update
''' the 会员信息 table and its related ledger tables directly, one card number at a time, through the
''' shared connection CNmain.
''' </summary>
Public Class Class_hy
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '定义会员密码验证方式
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Structure _Hy_Pass_Check_Mode
        Dim Pass As String
        Dim Dx As String
    End Structure
    ''' <summary>
    ''' Filled once in the constructor and only read afterwards, so callers can compare a member's
    ''' Pass_Check_Mode against these fields instead of against literals.
    ''' </summary>
    Public Hy_Pass_Check_Mode As _Hy_Pass_Check_Mode
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '定义会员充值单据格式
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Structure _DJStruct_HYCZD
        Dim djbh As String
        Dim hykh As String
        Dim bz As String
        Dim rq As Date
        Dim Czje As Decimal
        Dim Zsje As Decimal
        Dim ye As Decimal
        Dim jsr As String
        Dim zdr As String
        Dim StoreName As String
        Dim Jqbh As String
        Dim Jsfs As String
    End Structure
    ''' <summary>
    ''' A scratch bill that several methods overwrite field by field before they pass it to Hy_CZ. A
    ''' field left unset, such as Jsfs, keeps the value from the previous caller.
    ''' </summary>
    Public HYCZD As _DJStruct_HYCZD

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '定义较积分增加和减少的业务类型
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Structure _Jf_Add_Dec_Ywlx
        Dim AddJf As String
        Dim CancelUseJf As String
        Dim UseJf As String
        Dim LsAddJf As String
    End Structure
    Public Jf_Add_Dec_Ywlx As _Jf_Add_Dec_Ywlx

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '定义会员信息信务
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Structure _HY
        Dim Hykh As String
        Dim Xm As String
        Dim Xm_Py As String
        Dim Zjh As String
        Dim Dh As String
        Dim Sj As String
        Dim Email As String
        Dim wxhy As String
        Dim wxopenid As String
        Dim StoreName As String
        Dim Qq As String
        Dim Sr_Disp As String
        Dim Sr_Year As Integer
        Dim Sr_Month As Integer
        Dim Sr_Day As Integer
        Dim Dz As String
        Dim Bz As String
        Dim Lb As String
        Dim Knye As Decimal
        Dim JE_LsWfQk As Decimal
        Dim JE_SjYe As Decimal
        Dim JE_Allow_TzXf_Sx As Decimal
        Dim JE_SyKyed As Decimal '剩余可用额度=卡内余额-零售未付欠款+允许透支消费上限
        Dim Pass_Check_Mode As String '消费验证方式，值：密码、短信
        Dim Pass As String
        Dim Noyh_Flag As Boolean
        Dim Zk As Decimal
        Dim Creat_Rq As Date
        Dim Chg_Rq As Date
        Dim NewSale_Rq As String
        Dim SaleTotalJe As Decimal
        Dim MaxJe As Decimal
        Dim Xfcs_Flag As Boolean
        Dim Xfcs As Integer
        Dim Xfcs_AlreadyUse As Integer
        Dim FdspSaleJe As Decimal
        Dim FdspFdJe As Decimal
        Dim Jfds As Decimal
        Dim Xfsj_Flag As Boolean
        Dim Xfsj_Start As Date
        Dim Xfsj_End As Date
        Dim Stop_Flag As Boolean
        Dim NoChg_flag As Boolean
        Dim Xgsp_Flag As Boolean
        Dim Xgsp_spbh() As String
        Dim Tjr As String
    End Structure
    ''' <summary>
    ''' The current member that the editing and reading methods share. HY_Read, 导出会员到MDB, 从文件导入会员
    ''' and Get_Hy_Disp_Qtls_Info all replace its contents, so a caller that needs the previous
    ''' record must copy it before calling them.
    ''' </summary>
    Public Hyxx As _HY
    ''' <summary>
    ''' Buffer that the two import readers fill. Each element starts from HY_Init defaults and is
    ''' then overwritten with file values, so that 从文件导入会员 can copy the elements one by one into
    ''' Hyxx.
    ''' </summary>
    Public Hyxx_From_In_Struct() As _HY

    ''' <summary>
    ''' SqlStr and N are class fields shared by many methods. A method that calls another method can
    ''' therefore find SqlStr or N changed after that call returns.
    ''' </summary>
    Private SqlStr As String = ""
    Private Dt As New DataTable
    Private N As Integer

    ''' <summary>
    ''' Makes a value safe to place inside a single-quoted SQL literal by doubling each apostrophe,
    ''' so a'b becomes a''b. The concatenation with an empty string first turns Nothing or DBNull
    ''' into an empty string, so the Replace call never runs on a null.
    ''' </summary>
    Private Function Sql_Text(ByVal Val As Object) As String
        Return ("" & Val).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Sets the ledger business labels and the verification-mode labels, then resets Hyxx. A new
    ''' instance therefore starts with defaults such as Zk = 1 and Noyh_Flag = True.
    ''' </summary>
    Public Sub New()
        Jf_Add_Dec_Ywlx.AddJf = "手工增加积分"
        Jf_Add_Dec_Ywlx.UseJf = "使用积分"
        Jf_Add_Dec_Ywlx.CancelUseJf = "撤消使用积分"
        Jf_Add_Dec_Ywlx.LsAddJf = "零售生成积分"
        Hy_Pass_Check_Mode.Dx = "短信"
        Hy_Pass_Check_Mode.Pass = "密码"
        HY_Init(Hyxx)
    End Sub

    ''' <summary>
    ''' Resets a record passed by reference to the defaults a new member gets. Dates start at
    ''' OC_Min_Date, the store is the current store, Zk is 1 (no discount), discounts are disabled,
    ''' and NoChg_flag is True so HY_Chg skips the statistics columns. The import readers call it on
    ''' each array element before filling it.
    ''' </summary>
    Public Sub HY_Init(ByRef Khxx As _HY)
        Khxx.Hykh = ""
        Khxx.Xm = ""
        Khxx.Xm_Py = ""
        Khxx.Zjh = ""
        Khxx.Dh = ""
        Khxx.Sj = ""
        Khxx.Email = ""
        Khxx.wxhy = "否"
        Khxx.wxopenid = ""
        Khxx.StoreName = OC_Curr_StoreName
        Khxx.Qq = ""
        Khxx.Sr_Disp = OC_Min_Date.ToString(OC_format_Date)
        Khxx.Sr_Year = OC_Min_Date.Year
        Khxx.Sr_Month = OC_Min_Date.Month
        Khxx.Sr_Day = OC_Min_Date.Day
        Khxx.Dz = ""
        Khxx.Bz = ""
        Khxx.Lb = ""
        Khxx.Knye = 0
        Khxx.JE_LsWfQk = 0
        Khxx.JE_SjYe = 0
        Khxx.JE_Allow_TzXf_Sx = 0
        Khxx.JE_SyKyed = 0
        Khxx.Pass = ""
        Khxx.Noyh_Flag = True
        Khxx.Zk = 1
        Khxx.Creat_Rq = OC_Min_Date
        Khxx.Chg_Rq = OC_Min_Date
        Khxx.NewSale_Rq = OC_Min_Date.ToString(OC_format_Date)
        Khxx.SaleTotalJe = 0
        Khxx.MaxJe = 0
        Khxx.Xfcs_Flag = False
        Khxx.Xfcs = 0
        Khxx.Xfcs_AlreadyUse = 0
        Khxx.FdspSaleJe = 0
        Khxx.FdspFdJe = 0
        Khxx.Jfds = 0
        Khxx.Xfsj_Flag = False
        Khxx.Xfsj_Start = OC_Min_Date
        Khxx.Xfsj_End = OC_Min_Date
        Khxx.Stop_Flag = False
        Khxx.NoChg_flag = True
        Khxx.Xgsp_Flag = False
        Khxx.Xgsp_spbh = Nothing
    End Sub

    ''' <summary>
    ''' Loads one card into Hyxx and returns True when the card was found. Hyxx.Hykh is cleared
    ''' first, so after a False result callers can tell that no member is loaded. When
    ''' Read_Xgsp_flag is True, the restricted product codes are read with a second query into
    ''' Xgsp_spbh, grown by one slot per row.
    ''' </summary>
    Public Function HY_Read(ByVal Hykh As String, Optional ByVal Read_Xgsp_flag As Boolean = True) As Boolean
        Dim dc As OleDbDataReader
        Dim count As Integer

        HY_Read = True
        Hyxx.Hykh = ""

        ' An empty card number is rejected before any query runs.
        If Hykh = "" Then HY_Read = False : Exit Function
        dc = Nothing

        Try
            SqlStr = "select * from [会员信息] where [会员卡号]='" & Sql_Text(Hykh) & "'"
            CNmain.RunSql(SqlStr.ToString, dc)
            If dc.HasRows = False Then HY_Read = False : Exit Function
            dc.Read()

            Hyxx.Hykh = OC_DbFiledVal_Ret_StrVal(dc("会员卡号"))
            Hyxx.Xm = OC_DbFiledVal_Ret_StrVal(dc("姓名"))
            Hyxx.Xm_Py = OC_DbFiledVal_Ret_StrVal(dc("拼音字母"))
            Hyxx.Zjh = OC_DbFiledVal_Ret_StrVal(dc("证件号"))
            Hyxx.Dh = OC_DbFiledVal_Ret_StrVal(dc("联系电话"))
            Hyxx.Sj = OC_DbFiledVal_Ret_StrVal(dc("手机"))
            Hyxx.Email = OC_DbFiledVal_Ret_StrVal(dc("email"))
            Hyxx.wxhy = IIf(OC_DbFiledVal_Ret_StrVal(dc("微信会员")) = "是", "是", "否")
            '这儿要求为老会员添加字段后如果有为null的则改为”否“
            Hyxx.wxopenid = OC_DbFiledVal_Ret_StrVal(dc("微信openid"))
            Hyxx.StoreName = OC_DbFiledVal_Ret_StrVal(dc("门店名称"))
            Hyxx.Qq = OC_DbFiledVal_Ret_StrVal(dc("qq"))
            Hyxx.Sr_Disp = OC_DbFiledVal_Ret_StrVal(dc("出生日期"))
            Hyxx.Sr_Year = OC_DbFiledVal_Ret_IntegetVal(dc("出生日期年"))
            Hyxx.Sr_Month = OC_DbFiledVal_Ret_IntegetVal(dc("出生日期月"))
            Hyxx.Sr_Day = OC_DbFiledVal_Ret_IntegetVal(dc("出生日期日"))
            ' Repairs birth parts that are out of range so Sr_Disp can always be built. For
            ' example, year 0, month 13 and day 0 become 1900-01-01. Only ranges are checked, so a
            ' day such as 31 is kept even for a short month.
            If Hyxx.Sr_Year = 0 Then Hyxx.Sr_Year = 1900
            If Hyxx.Sr_Month < 1 Or Hyxx.Sr_Month > 12 Then Hyxx.Sr_Month = 1
            If Hyxx.Sr_Day < 1 Or Hyxx.Sr_Day > 31 Then Hyxx.Sr_Day = 1
            Hyxx.Sr_Disp = Hyxx.Sr_Year.ToString("0000") & "-" & Hyxx.Sr_Month.ToString("00") & "-" & Hyxx.Sr_Day.ToString("00")
            Hyxx.Dz = OC_DbFiledVal_Ret_StrVal(dc("联系地址"))
            Hyxx.Bz = OC_DbFiledVal_Ret_StrVal(dc("备注"))
            Hyxx.Lb = OC_DbFiledVal_Ret_StrVal(dc("会员类别"))
            Hyxx.Knye = OC_DbFiledVal_Ret_DecimalVal(dc("卡内余额"))
            Hyxx.JE_LsWfQk = OC_DbFiledVal_Ret_DecimalVal(dc("零售未付欠款"))
            ' The actual balance is the card balance minus unpaid retail debt. The remaining
            ' spendable amount also adds the allowed overdraft. For example, a card balance of
            ' 100, debt of 30 and overdraft of 50 give JE_SjYe = 70 and JE_SyKyed = 120.
            Hyxx.JE_SjYe = Hyxx.Knye - Hyxx.JE_LsWfQk
            Hyxx.JE_Allow_TzXf_Sx = OC_DbFiledVal_Ret_DecimalVal(dc("允许透支消费上限"))
            Hyxx.JE_SyKyed = Hyxx.JE_SjYe + Hyxx.JE_Allow_TzXf_Sx
            Hyxx.Pass = OC_DbFiledVal_Ret_StrVal(dc("卡密码"))
            Hyxx.Pass_Check_Mode = OC_DbFiledVal_Ret_StrVal(dc("消费验证方式"))
            Hyxx.Noyh_Flag = OC_DbFiledVal_Ret_BooleanVal(dc("不享受优惠"))
            Hyxx.Zk = OC_DbFiledVal_Ret_DecimalVal(dc("折扣"))
            Hyxx.Creat_Rq = OC_DbFiledVal_Ret_DateVal(dc("建卡日期"))
            Hyxx.Chg_Rq = OC_DbFiledVal_Ret_DateVal(dc("最后变更日期"))
            Hyxx.NewSale_Rq = OC_DbFiledVal_Ret_StrVal(dc("最新消费日期"))
            Hyxx.SaleTotalJe = OC_DbFiledVal_Ret_DecimalVal(dc("消费累计金额"))
            Hyxx.MaxJe = OC_DbFiledVal_Ret_DecimalVal(dc("最高消费金额"))
            Hyxx.Xfcs_Flag = OC_DbFiledVal_Ret_BooleanVal(dc("设有消费次数"))
            Hyxx.Xfcs = OC_DbFiledVal_Ret_IntegetVal(dc("允许消费次数"))
            Hyxx.Xfcs_AlreadyUse = OC_DbFiledVal_Ret_IntegetVal(dc("消费次数"))
            Hyxx.FdspSaleJe = OC_DbFiledVal_Ret_DecimalVal(dc("返点商品消费累计金额"))
            Hyxx.FdspFdJe = OC_DbFiledVal_Ret_DecimalVal(dc("返点商品返点累计金额"))
            Hyxx.Jfds = OC_DbFiledVal_Ret_DecimalVal(dc("积分点数"))
            Hyxx.Xfsj_Flag = OC_DbFiledVal_Ret_BooleanVal(dc("设有消费时间"))
            Hyxx.Xfsj_Start = OC_DbFiledVal_Ret_DateVal(dc("起始消费时间"))
            Hyxx.Xfsj_End = OC_DbFiledVal_Ret_DateVal(dc("终止消费时间"))
            Hyxx.Stop_Flag = OC_DbFiledVal_Ret_BooleanVal(dc("停用"))
            Hyxx.Xgsp_Flag = OC_DbFiledVal_Ret_BooleanVal(dc("限购商品"))
            Hyxx.Tjr = OC_DbFiledVal_Ret_StrVal(dc("推荐人"))

            If Read_Xgsp_flag = True Then
                SqlStr = "select * from [会员限购商品] where [会员卡号]='" & Sql_Text(Hykh) & "'"
                If dc.HasRows = False Then Return False '数据不一至
                ' The first reader must be closed before RunSql reuses dc for the 会员限购商品 query.
                dc.Close()
                CNmain.RunSql(SqlStr.ToString, dc)
                If dc.HasRows = False Then
                    Hyxx.Xgsp_spbh = Nothing
                Else
                    count = -1
                    While dc.Read
                        count += 1
                        ' The array grows one element per row, so for three product rows count
                        ' runs 0, 1, 2 and the upper bound ends at 2.
                        ReDim Preserve Hyxx.Xgsp_spbh(count)
                        Hyxx.Xgsp_spbh(count) = dc("商品编号")
                    End While
                End If
            End If

            Return True
        Catch err As Exception
            MsgBox("读取会员信息出错！" & vbCrLf & vbCrLf & err.Message, vbCritical)
            Return False
        Finally
            ' The Finally block closes whichever reader dc currently refers to. This covers the
            ' early Exit Function on a missing card as well as the error path.
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function
    ''' <summary>
    ''' The single-column readers below all go through HY_Read_Val. Each one falls back to a fixed
    ''' value when an exception escapes, but HY_Read_Val already catches its own errors and returns
    ''' Nothing, which converts to an empty string, False or 0 here.
    ''' </summary>
    Public Function HY_Read_xm(ByVal Hykh As String) As String
        Try
            Return HY_Read_Val(Hykh, "姓名")
        Catch err As Exception
            Return Con_NotStr
        End Try
    End Function
    Public Function HY_Read_lb(ByVal Hykh As String) As String
        Try
            Return OC_DbFiledVal_Ret_StrVal(HY_Read_Val(Hykh, "会员类别"))
        Catch err As Exception
            Return ""
        End Try
    End Function
    Public Function HY_Read_SJ(ByVal Hykh As String) As String
        Try
            Return HY_Read_Val(Hykh, "手机")
        Catch err As Exception
            Return Con_NotStr
        End Try
    End Function
    ''' <summary>
    ''' A missing card or a null point value gives Nothing, which converts to 0 when assigned to
    ''' Temp.
    ''' </summary>
    Public Function HY_Read_jf_kyuse(ByVal Hykh As String) As Decimal
        Dim Temp As Decimal
        Try
            Temp = HY_Read_Val(Hykh, "积分点数")
            Return Temp
        Catch err As Exception
            Return Con_NotVal
        End Try
    End Function
    ''' <summary>
    ''' Returns the spendable balance without the overdraft, that is 卡内余额 minus 零售未付欠款. Hy_CZ uses
    ''' this figure as the opening balance when it computes the 结余 of a recharge record. A card that
    ''' is not found gives 0.
    ''' </summary>
    Public Function HY_Read_knye(ByVal Hykh As String) As Decimal '读取会员卡内可用余额
        Dim dc As OleDbDataReader = Nothing
        Try
            CNmain.RunSql("select 卡内余额,零售未付欠款 from 会员信息 where 会员卡号='" & Sql_Text(Hykh) & "'", dc)
            If dc.HasRows Then
                dc.Read()
                Return OC_DbFiledVal_Ret_DecimalVal(dc("卡内余额")) - OC_DbFiledVal_Ret_DecimalVal(dc("零售未付欠款"))
            Else
                Return 0
            End If
        Catch err As Exception
            MessageBox.Show("读取会员卡内可用余额有误！" & vbCrLf & err.Message)
            Return 0
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function
    Public Function HY_Read_LsWfJe(ByVal Hykh As String) As Decimal '读取会员零售未付欠款
        Dim dc As OleDbDataReader = Nothing
        Try
            CNmain.RunSql("select 零售未付欠款 from 会员信息 where 会员卡号='" & Sql_Text(Hykh) & "'", dc)
            If dc.HasRows Then
                dc.Read()
                Return OC_DbFiledVal_Ret_DecimalVal(dc("零售未付欠款"))
            Else
                Return 0
            End If
        Catch err As Exception
            MessageBox.Show("读取会员零售未付欠款有误！" & vbCrLf & err.Message)
            Return 0
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function
    ''' <summary>
    ''' Computes the same sum as JE_SyKyed in HY_Read, but straight from the table, so it reflects
    ''' changes made since Hyxx was loaded.
    ''' </summary>
    Public Function HY_Read_Sykyed(ByVal Hykh As String) As Decimal  '读取会员剩余可用额度，卡内余额-零售未付欠款+允许透支消费上限
        Dim dc As OleDbDataReader = Nothing
        Try
            CNmain.RunSql("select 卡内余额,零售未付欠款,允许透支消费上限 from 会员信息 where 会员卡号='" & Sql_Text(Hykh) & "'", dc)
            If dc.HasRows Then
                dc.Read()
                Return OC_DbFiledVal_Ret_DecimalVal(dc("卡内余额")) - OC_DbFiledVal_Ret_DecimalVal(dc("零售未付欠款")) + OC_DbFiledVal_Ret_DecimalVal(dc("允许透支消费上限"))
            Else
                Return 0
            End If
        Catch err As Exception
            MessageBox.Show("读取会员剩余可用额度有误！" & vbCrLf & err.Message)
            Return 0
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function
    ''' <summary>
    ''' The column is converted to Boolean, so a missing card or a null value (Nothing) counts as
    ''' not stopped.
    ''' </summary>
    Public Function Is_Stop_Flag(ByVal Hykh As String) As Boolean
        Try
            Return HY_Read_Val(Hykh, "停用")
        Catch err As Exception
            Return False
        End Try
    End Function
    Public Function Is_Xgsp_Flag(ByVal Hykh As String) As Boolean
        Try
            Return HY_Read_Val(Hykh, "限购商品")
        Catch err As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns True only when a row for this exact card and product pair exists in 会员限购商品. Query
    ''' errors also return False.
    ''' </summary>
    Public Function Check_Xgsp_spbh(ByVal Hykh As String, ByVal spbh As String) As Boolean
        Dim SqlStr As String = ""
        Dim dc As OleDbDataReader = Nothing
        Try
            SqlStr = "select 商品编号 from 会员限购商品 where 会员卡号='" & Sql_Text(Hykh) & "' and 商品编号 = '" & Sql_Text(spbh) & "'"
            CNmain.RunSql(SqlStr.ToString, dc)
            If dc.HasRows Then
                Return True
            Else
                Return False
            End If
        Catch err As Exception
            Return False
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function
    ''' <summary>
    ''' When the time-window flag is set, the card is valid only if now is no earlier than 起始消费时间
    ''' and no later than 终止消费时间, measured to the second. A card that is not found, or a query
    ''' error, returns False. A card without the flag returns True.
    ''' </summary>
    Public Function Check_Hy_Use_Time(ByVal Hykh As String) As Boolean
        Dim SqlStr As String = ""
        Dim dc As OleDbDataReader = Nothing
        Try
            SqlStr = "select 设有消费时间,起始消费时间,终止消费时间 from 会员信息 where 会员卡号='" & Sql_Text(Hykh) & "'"
            CNmain.RunSql(SqlStr.ToString, dc)
            If dc.HasRows Then
                dc.Read()
                If dc("设有消费时间") = True Then
                    If DateDiff(DateInterval.Second, dc("起始消费时间"), Now) < 0 Or DateDiff(DateInterval.Second, dc("终止消费时间"), Now) > 0 Then
                        Return False
                    Else
                        Return True
                    End If
                Else
                    Return True
                End If
            Else
                Return False
            End If
        Catch err As Exception
            Return False
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function
    ''' <summary>
    ''' When a usage limit is set, the card is refused once the used count reaches the allowed
    ''' count. For example, allowed 5 and used 5 returns False, while used 4 returns True. A card
    ''' that is not found returns False.
    ''' </summary>
    Public Function Check_Hy_Sale_Times(ByVal Hykh As String) As Boolean
        Dim SqlStr As String = ""
        Dim dc As OleDbDataReader = Nothing
        Try
            SqlStr = "select 设有消费次数,允许消费次数,消费次数 from 会员信息 where 会员卡号='" & Sql_Text(Hykh) & "'"
            CNmain.RunSql(SqlStr.ToString, dc)
            If dc.HasRows Then
                dc.Read()
                If dc("设有消费次数") = True Then
                    If dc("允许消费次数") <= dc("消费次数") Then
                        Return False
                    Else
                        Return True
                    End If
                Else
                    Return True
                End If
            Else
                Return False
            End If
        Catch err As Exception
            Return False
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function
    ''' <summary>
    ''' Both sides are upper-cased, so the password comparison ignores letter case. A card that is
    ''' not found, or any error, returns False.
    ''' </summary>
    Public Function Check_Hy_Pass(ByVal Hykh As String, ByVal Input_Pass As String) As Boolean
        Dim SqlStr As String = ""
        Dim dc As OleDbDataReader = Nothing
        Try
            SqlStr = "select 卡密码 from 会员信息 where 会员卡号='" & Sql_Text(Hykh) & "'"
            CNmain.RunSql(SqlStr.ToString, dc)
            If dc.HasRows Then
                dc.Read()
                If dc("卡密码").ToString.ToUpper = Input_Pass.ToUpper Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch err As Exception
            Return False
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function
    ''' <summary>
    ''' Validates and normalizes Hyxx before it is written by HY_Add, HY_Chg or HY_Add_To_Out. A
    ''' card number is required, a referrer must be an existing card, the birth date is rebuilt from
    ''' its parts and must parse, the discount is clamped to the range 0 to 1 (so 1.2 becomes 1 and
    ''' -0.1 becomes 0), and every restricted product code must exist.
    ''' </summary>
    Private Function Check_info() As Boolean
        Dim Spwl As Class_SP
        Dim i As Integer
        If Hyxx.Hykh = "" Then
            MsgBox("会员卡号不能为空，操作失败！", vbInformation)
            Return False
        End If
        If Hyxx.Tjr <> "" Then
            If is_Exist_hykh(Hyxx.Tjr) = False Then
                MessageBox.Show("推荐人卡号不存在,操作失败!")
                Return False
            End If
        End If
        If IsNothing(Hyxx.Sr_Year) Then Hyxx.Sr_Year = 1900
        If IsNothing(Hyxx.Sr_Month) Then Hyxx.Sr_Month = 1
        If IsNothing(Hyxx.Sr_Day) Then Hyxx.Sr_Day = 1
        Hyxx.Sr_Disp = Hyxx.Sr_Year.ToString("0000") & "-" & Hyxx.Sr_Month.ToString("00") & "-" & Hyxx.Sr_Day.ToString("00")
        If IsDate(Hyxx.Sr_Disp) = False Then
            MsgBox("出生日期有误，操作失败！", vbInformation)
            Return False
        End If
        If IsDate(Hyxx.Creat_Rq) = False Then Hyxx.Creat_Rq = Now.ToString(OC_format_DateTime)
        If IsDate(Hyxx.Chg_Rq) = False Then Hyxx.Chg_Rq = Now.ToString(OC_format_DateTime)
        If Hyxx.Zk < 0 Then Hyxx.Zk = 0
        If Hyxx.Zk > 1 Then Hyxx.Zk = 1
        ' Each restricted code is looked up through Class_SP. The first unknown code stops
        ' validation with a message naming that code.
        If Not IsNothing(Hyxx.Xgsp_spbh) Then
            Spwl = New Class_SP
            For i = 0 To Hyxx.Xgsp_spbh.GetUpperBound(0)
                If Spwl.is_Exist_Spbh(Hyxx.Xgsp_spbh(i)) = False Then
                    MessageBox.Show("限购商品:" & Hyxx.Xgsp_spbh(i) & "不存在，操作失败！")
                    Return False
                End If
            Next
        End If
        Return True
    End Function
    ''' <summary>
    ''' Inserts Hyxx as a new row, together with its restricted products, in one transaction. For
    ''' the import types 导入会员 and 旧版导入 the validation and duplicate prompts are skipped, because
    ''' 从文件导入会员 checks for existing cards itself. A duplicate name or phone only asks for
    ''' confirmation; a duplicate card number blocks the insert.
    ''' </summary>
    Public Function HY_Add(ByVal Add_Type As String) As Boolean
        Dim i As Integer

        If Add_Type <> "导入会员" And Add_Type <> "旧版导入" Then
            If Check_info() = False Then Return False
            If is_Exist_hykh(Hyxx.Hykh) = True Then
                MsgBox("会员卡号:" & Hyxx.Hykh & " 已存在，增加失败！", vbInformation)
                Return False
            End If
            If is_Exist_Xm(Hyxx.Xm) = True Then
                If MsgBox("姓名:" & Hyxx.Xm & " 已存在，您确认要增加这个会员吗？", vbYesNo) = vbNo Then Return False
            End If
            If is_Exist_Sj(Hyxx.Sj) = True Then
                If MsgBox("手机:" & Hyxx.Sj & " 已存在，您确认要增加这个会员吗？", vbYesNo) = vbNo Then Return False
            End If
        End If

        CNmain.BeginTransaction()
        Try
            Hyxx.Chg_Rq = Now.ToString(OC_format_DateTime)
            ' 旧版导入 keeps the creation date and the card balance read from the old data. Every
            ' other type stamps now as the creation date and inserts a zero balance. 零售未付欠款 always
            ' starts at 0.
            If Add_Type <> "旧版导入" Then
                Hyxx.Creat_Rq = Now.ToString(OC_format_DateTime)
            End If
            SqlStr = "insert into [会员信息] (会员卡号,姓名,拼音字母,证件号,联系电话,手机,email,微信会员,微信openid,门店名称,qq,出生日期,出生日期年"
            SqlStr += ",出生日期月,出生日期日,联系地址,备注,会员类别,卡内余额,零售未付欠款,允许透支消费上限"
            SqlStr += ",卡密码,不享受优惠,折扣,建卡日期,最后变更日期,最新消费日期,消费累计金额,最高消费金额,设有消费次数"
            SqlStr += ",允许消费次数,消费次数,返点商品消费累计金额,返点商品返点累计金额"
            SqlStr += ",积分点数 ,设有消费时间,起始消费时间,终止消费时间,停用,限购商品,消费验证方式,推荐人"
            SqlStr += ") Values ("
            SqlStr += "'" & Sql_Text(Hyxx.Hykh) & "'"
            SqlStr += ",'" & Sql_Text(Hyxx.Xm) & "'"
            SqlStr += ",'" & Sql_Text(Get_Py(Hyxx.Xm)) & "'"
            SqlStr += ",'" & Sql_Text(Hyxx.Zjh) & "'"
            SqlStr += ",'" & Sql_Text(Hyxx.Dh) & "'"
            SqlStr += ",'" & Sql_Text(Hyxx.Sj) & "'"
            SqlStr += ",'" & Sql_Text(Hyxx.Email) & "'"
            SqlStr += ",'" & Sql_Text(Hyxx.wxhy) & "'"
            SqlStr += ",'" & Sql_Text(Hyxx.wxopenid) & "'"
            SqlStr += ",'" & Sql_Text(Hyxx.StoreName) & "'"
            SqlStr += ",'" & Sql_Text(Hyxx.Qq) & "'"
            SqlStr += ",'" & Sql_Text(Hyxx.Sr_Disp) & "'"
            SqlStr += "," & Hyxx.Sr_Year
            SqlStr += "," & Hyxx.Sr_Month
            SqlStr += "," & Hyxx.Sr_Day
            SqlStr += ",'" & Sql_Text(Hyxx.Dz) & "'"
            SqlStr += ",'" & Sql_Text(Hyxx.Bz) & "'"
            SqlStr += ",'" & Sql_Text(Hyxx.Lb) & "'"
            ' A zero balance is inserted here on purpose for normal adds. The importer then posts
            ' any starting balance through Hy_CZ, so that a recharge record backs it.
            SqlStr &= "," & IIf(Add_Type <> "旧版导入", 0, Hyxx.Knye)
            SqlStr += "," & 0
            SqlStr += "," & Hyxx.JE_Allow_TzXf_Sx
            SqlStr += ",'" & Sql_Text(Hyxx.Pass) & "'"
            SqlStr += "," & Hyxx.Noyh_Flag
            SqlStr += "," & Hyxx.Zk
            SqlStr += ",'" & Hyxx.Creat_Rq.ToString(OC_format_DateTime) & "'"
            SqlStr += ",'" & Hyxx.Chg_Rq.ToString(OC_format_DateTime) & "'"
            SqlStr += ",'" & Sql_Text(Hyxx.NewSale_Rq) & "'"
            SqlStr += "," & Hyxx.SaleTotalJe
            SqlStr += "," & Hyxx.MaxJe
            SqlStr += "," & Hyxx.Xfcs_Flag
            SqlStr += "," & Hyxx.Xfcs
            SqlStr += "," & Hyxx.Xfcs_AlreadyUse
            SqlStr += "," & Hyxx.FdspSaleJe
            SqlStr += "," & Hyxx.FdspFdJe
            SqlStr += "," & Hyxx.Jfds
            SqlStr += "," & Hyxx.Xfsj_Flag
            SqlStr += ",'" & Hyxx.Xfsj_Start.ToString(OC_format_DateTime) & "'"
            SqlStr += ",'" & Hyxx.Xfsj_End.ToString(OC_format_DateTime) & "'"
            SqlStr += "," & Hyxx.Stop_Flag
            SqlStr += "," & Hyxx.Xgsp_Flag
            SqlStr += ",'" & Sql_Text(Hyxx.Pass_Check_Mode) & "'"
            SqlStr += ",'" & Sql_Text(Hyxx.Tjr) & "'"
            SqlStr += ")"
            CNmain.RunSql(SqlStr.ToString)

            ' The restricted product rows go into the same transaction as the member row. If any
            ' insert fails, the Rollback in the Catch block also removes the member row.
            If Not IsNothing(Hyxx.Xgsp_spbh) Then
                For i = 0 To Hyxx.Xgsp_spbh.GetUpperBound(0)
                    SqlStr = "insert into [会员限购商品] (会员卡号,商品编号"
                    SqlStr += ") Values ("
                    SqlStr += "'" & Sql_Text(Hyxx.Hykh) & "'"
                    SqlStr += ",'" & Sql_Text(Hyxx.Xgsp_spbh(i)) & "'"
                    SqlStr += ")"
                    CNmain.RunSql(SqlStr.ToString)
                Next
            End If

            CNmain.Commit()
            Return True
        Catch err As Exception
            CNmain.Rollback()
            MsgBox("会员增加失败！" & vbCrLf & vbCrLf & err.Message, vbCritical)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Exports the given cards into a new mdb file. The file is a timestamped copy of the template
    ''' Main_Mdb_EMP_Filename from the program folder. Each card is loaded with HY_Read, which
    ''' replaces Hyxx, and is then written by HY_Add_To_Out. The method returns -1 when the user
    ''' declines or stops, 0 on an exception, and otherwise the number of members written.
    ''' </summary>
    Public Function 导出会员到MDB(ByVal hykh() As String, ByVal Prompt_flag As Boolean) As Integer
        Dim CncopyDB As MyDB
        Dim SaveFilename As String
        Dim Out_Count As Integer
        Dim Sp As Class_SP
        Dim dc As OleDbDataReader
        Dim dr As OleDbDataReader
        Dim k As Integer

        If MessageBox.Show("您现在确认要把这些会员导出生成mdb文件吗？" & vbCrLf & "复制生成的mdb文件，可以导入回到远帆软件里" & vbCrLf & "导入方法:软件窗口的【会员信息】-按钮【工具】-【导入】-【从mdb文件导入】", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then Return -1
        SaveFilename = Get_Output_Path() & "\导出会员信息_" & Now.ToString("yyyyMMddHHmmss") & ".mdb"
        dc = Nothing
        dr = Nothing
        CncopyDB = New MyDB
        Sp = New Class_SP
        Out_Count = 0
        Try
            ' Without the template file there is nothing to copy, so the export stops before it
            ' creates any output.
            If System.IO.File.Exists(Application.StartupPath & "\" & Main_Mdb_EMP_Filename) = False Then
                MessageBox.Show("在软件路径 " & Application.StartupPath & " 里缺少 " & Main_Mdb_EMP_Filename & " 文件！")
                Return -1
            End If
            System.IO.File.Copy(Application.StartupPath & "\" & Main_Mdb_EMP_Filename, SaveFilename, True)
            CncopyDB.OpenDb("access", SaveFilename, "admin", Mdb_Pass, "")

            For k = 0 To hykh.GetUpperBound(0)
                ' Empty entries in the card array are passed over silently and do not count toward
                ' Out_Count.
                If hykh(k) = "" Then  '卡号为空，进行下一个
                Else
                    If HY_Read(hykh(k), True) = False Then
                        If MessageBox.Show("不能找到会员:" & hykh(k) & " ，您要继续导出吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then Return -1   '导出操作结束
                    Else
                        If HY_Add_To_Out(CncopyDB) = False Then
                            If MessageBox.Show("会员:" & hykh(k) & " 导出失改，您要继续导出吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then Return -1  '导出操作结束
                        Else
                            Out_Count += 1
                        End If
                    End If
                End If
            Next


            If Prompt_flag = True Then
                If Out_Count > 0 Then
                    MessageBox.Show("导出成功，共导出了 " & Out_Count.ToString & " 个会员!" & vbCrLf & "导出文件:" & SaveFilename)
                Else
                    MessageBox.Show("导出失败,没有商品被导出！")
                End If
            End If
            Return Out_Count

        Catch err As Exception
            MessageBox.Show("导出会员信息有误！" & vbCrLf & err.Message)
            Return 0
        Finally
            If Not IsNothing(dc) Then dc.Close()
            If Not IsNothing(dr) Then dr.Close()
            ' The copied database is closed in every outcome, including an early Return -1 from a
            ' user prompt inside the loop.
            CncopyDB.Close()
        End Try
    End Function
    ''' <summary>
    ''' Writes the current Hyxx into the export database. First it inserts a 会员类别 row named after
    ''' the member's category with discount 1, then the member row. Balances, debt, history totals,
    ''' used counts and points are exported as 0, and the dates are set to OC_Min_Date, so only
    ''' profile and settings values carry over.
    ''' </summary>
    Private Function HY_Add_To_Out(ByRef CncopyDB As MyDB) As Boolean

        If Check_info() = False Then Return False

        Try
            SqlStr = "insert into 会员类别 (类别名称,折扣) values ('" & Sql_Text(Hyxx.Lb) & "',1)"
            CncopyDB.RunSql(SqlStr)

            SqlStr = "insert into [会员信息] (会员卡号,姓名,拼音字母,证件号,联系电话,手机,email,微信会员,微信openid,门店名称,qq,出生日期,出生日期年"
            SqlStr += ",出生日期月,出生日期日,联系地址,备注,会员类别,卡内余额,零售未付欠款,允许透支消费上限"
            SqlStr += ",卡密码,不享受优惠,折扣,建卡日期,最后变更日期,最新消费日期,消费累计金额,最高消费金额,设有消费次数"
            SqlStr += ",允许消费次数,消费次数,返点商品消费累计金额,返点商品返点累计金额"
            SqlStr += ",积分点数 ,设有消费时间,起始消费时间,终止消费时间,停用,限购商品"
            SqlStr += ") Values ("
            SqlStr += "'" & Sql_Text(Hyxx.Hykh) & "'"
            SqlStr += ",'" & Sql_Text(Hyxx.Xm) & "'"
            SqlStr += ",'" & Sql_Text(Get_Py(Hyxx.Xm)) & "'"
            SqlStr += ",'" & Sql_Text(Hyxx.Zjh) & "'"
            SqlStr += ",'" & Sql_Text(Hyxx.Dh) & "'"
            SqlStr += ",'" & Sql_Text(Hyxx.Sj) & "'"
            SqlStr += ",'" & Sql_Text(Hyxx.Email) & "'"
            SqlStr += ",'" & Sql_Text(Hyxx.wxhy) & "'"
            SqlStr += ",'" & Sql_Text(Hyxx.wxopenid) & "'"
            SqlStr += ",'" & Sql_Text(Hyxx.StoreName) & "'"
            SqlStr += ",'" & Sql_Text(Hyxx.Qq) & "'"
            SqlStr += ",'" & Sql_Text(Hyxx.Sr_Disp) & "'"
            SqlStr += "," & Hyxx.Sr_Year
            SqlStr += "," & Hyxx.Sr_Month
            SqlStr += "," & Hyxx.Sr_Day
            SqlStr += ",'" & Sql_Text(Hyxx.Dz) & "'"
            SqlStr += ",'" & Sql_Text(Hyxx.Bz) & "'"
            SqlStr += ",'" & Sql_Text(Hyxx.Lb) & "'"
            SqlStr += "," & 0
            SqlStr += "," & 0
            SqlStr += "," & Hyxx.JE_Allow_TzXf_Sx
            SqlStr += ",'" & Sql_Text(Hyxx.Pass) & "'"
            SqlStr += "," & Hyxx.Noyh_Flag
            SqlStr += "," & Hyxx.Zk
            SqlStr += ",'" & OC_Min_Date.ToString(OC_format_DateTime) & "'"
            SqlStr += ",'" & OC_Min_Date.ToString(OC_format_DateTime) & "'"
            SqlStr += ",''"
            SqlStr += "," & 0
            SqlStr += "," & 0
            SqlStr += "," & Hyxx.Xfcs_Flag
            SqlStr += "," & Hyxx.Xfcs
            SqlStr += "," & 0
            SqlStr += "," & 0
            SqlStr += "," & 0
            SqlStr += "," & 0
            SqlStr += "," & Hyxx.Xfsj_Flag
            SqlStr += ",'" & Hyxx.Xfsj_Start.ToString(OC_format_DateTime) & "'"
            SqlStr += ",'" & Hyxx.Xfsj_End.ToString(OC_format_DateTime) & "'"
            SqlStr += "," & 0
            SqlStr += "," & 0
            SqlStr += ")"
            CncopyDB.RunSql(SqlStr.ToString)

            Return True
        Catch err As Exception
            MsgBox("增加失败！" & vbCrLf & vbCrLf & err.Message, vbCritical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Lets the user pick an mdb file and reads every 会员信息 row into Hyxx_From_In_Struct. It also
    ''' collects the distinct category names into HYLB. The store becomes 所有门店, while balance, debt,
    ''' points, stop and restriction flags are reset. The method returns the member count, or -1 on
    ''' cancel, on an empty table or on error.
    ''' </summary>
    Private Function 导入mdb_读取会员信息与类别(ByRef HYLB() As String) As Integer
        Dim FindMdbFilename As FrmFrom_Select_file
        Dim MDB As String
        Dim Hyxx_N As Integer = -1
        Dim Dc As OleDbDataReader = Nothing
        Dim CNmdb As MyDB
        Dim count As Integer
        FindMdbFilename = New FrmFrom_Select_file("")
        FindMdbFilename.Find_File_Type = "Mdb文件|*.mdb"
        FindMdbFilename.LBmain.Text = "选择要导入的Mdb文件"
        FindMdbFilename.Lbfiletype.Text = "MDB文件:"
        FindMdbFilename.Text = FindMdbFilename.LBmain.Text
        If FindMdbFilename.ShowDialog <> Windows.Forms.DialogResult.OK Then Return -1
        MDB = FindMdbFilename.TxtPath_Filename.Text
        Hyxx_N = -1
        Dc = Nothing
        CNmdb = New MyDB
        Try
            CNmdb.OpenDb("access", MDB, "admin", Mdb_Pass, "")
            CNmdb.RunSql("select * from [会员信息] ", Dc)
            ' An export file that has no member rows is reported as -1. The caller treats that the
            ' same as a cancel.
            If Dc.HasRows = False Then Return -1
            While Dc.Read
                Hyxx_N = Hyxx_N + 1
                ReDim Preserve Hyxx_From_In_Struct(Hyxx_N)
                HY_Init(Hyxx_From_In_Struct(Hyxx_N))
                Hyxx_From_In_Struct(Hyxx_N).Hykh = OC_DbFiledVal_Ret_StrVal(Dc("会员卡号"))
                Hyxx_From_In_Struct(Hyxx_N).Xm = OC_DbFiledVal_Ret_StrVal(Dc("姓名"))
                Hyxx_From_In_Struct(Hyxx_N).Xm_Py = OC_DbFiledVal_Ret_StrVal(Dc("拼音字母"))
                Hyxx_From_In_Struct(Hyxx_N).Zjh = OC_DbFiledVal_Ret_StrVal(Dc("证件号"))
                Hyxx_From_In_Struct(Hyxx_N).Dh = OC_DbFiledVal_Ret_StrVal(Dc("联系电话"))
                Hyxx_From_In_Struct(Hyxx_N).Sj = OC_DbFiledVal_Ret_StrVal(Dc("手机"))
                Hyxx_From_In_Struct(Hyxx_N).Email = OC_DbFiledVal_Ret_StrVal(Dc("email"))
                Hyxx_From_In_Struct(Hyxx_N).wxhy = OC_DbFiledVal_Ret_StrVal(Dc("微信会员"))
                Hyxx_From_In_Struct(Hyxx_N).wxopenid = OC_DbFiledVal_Ret_StrVal(Dc("微信openid"))
                Hyxx_From_In_Struct(Hyxx_N).StoreName = "所有门店"
                Hyxx_From_In_Struct(Hyxx_N).Qq = OC_DbFiledVal_Ret_StrVal(Dc("qq"))
                Hyxx_From_In_Struct(Hyxx_N).Sr_Disp = OC_DbFiledVal_Ret_StrVal(Dc("出生日期"))
                Hyxx_From_In_Struct(Hyxx_N).Sr_Year = OC_DbFiledVal_Ret_IntegetVal(Dc("出生日期年"))
                Hyxx_From_In_Struct(Hyxx_N).Sr_Month = OC_DbFiledVal_Ret_IntegetVal(Dc("出生日期月"))
                Hyxx_From_In_Struct(Hyxx_N).Sr_Day = OC_DbFiledVal_Ret_IntegetVal(Dc("出生日期日"))
                If Hyxx_From_In_Struct(Hyxx_N).Sr_Year = 0 Then Hyxx_From_In_Struct(Hyxx_N).Sr_Year = 1900
                If Hyxx_From_In_Struct(Hyxx_N).Sr_Month < 1 Or Hyxx_From_In_Struct(Hyxx_N).Sr_Month > 12 Then Hyxx_From_In_Struct(Hyxx_N).Sr_Month = 1
                If Hyxx_From_In_Struct(Hyxx_N).Sr_Day < 1 Or Hyxx_From_In_Struct(Hyxx_N).Sr_Day > 31 Then Hyxx_From_In_Struct(Hyxx_N).Sr_Day = 1
                Hyxx_From_In_Struct(Hyxx_N).Sr_Disp = Hyxx_From_In_Struct(Hyxx_N).Sr_Year.ToString("0000") & "-" & Hyxx_From_In_Struct(Hyxx_N).Sr_Month.ToString("00") & "-" & Hyxx_From_In_Struct(Hyxx_N).Sr_Day.ToString("00")
                Hyxx_From_In_Struct(Hyxx_N).Dz = OC_DbFiledVal_Ret_StrVal(Dc("联系地址"))
                Hyxx_From_In_Struct(Hyxx_N).Bz = OC_DbFiledVal_Ret_StrVal(Dc("备注"))
                Hyxx_From_In_Struct(Hyxx_N).Lb = OC_DbFiledVal_Ret_StrVal(Dc("会员类别"))
                Hyxx_From_In_Struct(Hyxx_N).Knye = 0
                Hyxx_From_In_Struct(Hyxx_N).JE_LsWfQk = 0
                Hyxx_From_In_Struct(Hyxx_N).JE_Allow_TzXf_Sx = OC_DbFiledVal_Ret_DecimalVal(Dc("允许透支消费上限"))
                Hyxx_From_In_Struct(Hyxx_N).Pass = OC_DbFiledVal_Ret_StrVal(Dc("卡密码"))
                Hyxx_From_In_Struct(Hyxx_N).Noyh_Flag = OC_DbFiledVal_Ret_BooleanVal(Dc("不享受优惠"))
                Hyxx_From_In_Struct(Hyxx_N).Zk = OC_DbFiledVal_Ret_DecimalVal(Dc("折扣"))
                Hyxx_From_In_Struct(Hyxx_N).Creat_Rq = OC_DbFiledVal_Ret_StrVal(Dc("建卡日期"))
                Hyxx_From_In_Struct(Hyxx_N).Chg_Rq = OC_DbFiledVal_Ret_StrVal(Dc("最后变更日期"))
                Hyxx_From_In_Struct(Hyxx_N).NewSale_Rq = OC_DbFiledVal_Ret_StrVal(Dc("最新消费日期"))
                Hyxx_From_In_Struct(Hyxx_N).SaleTotalJe = OC_DbFiledVal_Ret_DecimalVal(Dc("消费累计金额"))
                Hyxx_From_In_Struct(Hyxx_N).MaxJe = OC_DbFiledVal_Ret_DecimalVal(Dc("最高消费金额"))
                Hyxx_From_In_Struct(Hyxx_N).Xfcs_Flag = OC_DbFiledVal_Ret_BooleanVal(Dc("设有消费次数"))
                Hyxx_From_In_Struct(Hyxx_N).Xfcs = OC_DbFiledVal_Ret_IntegetVal(Dc("允许消费次数"))
                Hyxx_From_In_Struct(Hyxx_N).Xfcs_AlreadyUse = OC_DbFiledVal_Ret_IntegetVal(Dc("消费次数"))
                Hyxx_From_In_Struct(Hyxx_N).FdspSaleJe = OC_DbFiledVal_Ret_DecimalVal(Dc("返点商品消费累计金额"))
                Hyxx_From_In_Struct(Hyxx_N).FdspFdJe = OC_DbFiledVal_Ret_DecimalVal(Dc("返点商品返点累计金额"))
                Hyxx_From_In_Struct(Hyxx_N).Jfds = 0
                Hyxx_From_In_Struct(Hyxx_N).Xfsj_Flag = OC_DbFiledVal_Ret_BooleanVal(Dc("设有消费时间"))
                Hyxx_From_In_Struct(Hyxx_N).Xfsj_Start = OC_DbFiledVal_Ret_StrVal(Dc("起始消费时间"))
                Hyxx_From_In_Struct(Hyxx_N).Xfsj_End = OC_DbFiledVal_Ret_StrVal(Dc("终止消费时间"))
                Hyxx_From_In_Struct(Hyxx_N).Stop_Flag = False
                Hyxx_From_In_Struct(Hyxx_N).Xgsp_Flag = False
                Hyxx_From_In_Struct(Hyxx_N).Tjr = OC_DbFiledVal_Ret_StrVal(Dc("推荐人"))
            End While
            count = -1
            ' HYLB starts as one empty slot. It is set to Nothing when the distinct query finds no
            ' rows, and otherwise it is rebuilt from index 0 with one element per category.
            ReDim HYLB(0)
            If Not IsNothing(Dc) Then Dc.Close()
            CNmdb.RunSql("select distinct 会员类别 from [会员信息] ", Dc)
            If Dc.HasRows = False Then HYLB = Nothing
            While Dc.Read = True
                count = count + 1
                ReDim Preserve HYLB(count)
                HYLB(count) = OC_DbFiledVal_Ret_StrVal(Dc("会员类别"))
            End While
            Return Hyxx_N + 1
        Catch err As Exception
            MsgBox("读取导入mdb文件的会员信息出错！" & vbCrLf & vbCrLf & err.Message, vbCritical)
            Return -1
        Finally
            If Not IsNothing(Dc) Then Dc.Close()
            CNmdb.Close()
        End Try
    End Function
    ''' <summary>
    ''' Lets the user pick an Excel file and converts each row that has a card number into an
    ''' element of Hyxx_From_In_Struct. Category names go into KHLB without duplicates. The method
    ''' returns the number of members read, -1 on cancel, on an empty sheet or on error, and 0 when
    ''' the sheet cannot be read.
    ''' </summary>
    Private Function 导入excel_读取会员信息与类别(ByRef KHLB() As String) As Integer
        Dim N As Integer
        Dim datafile As String
        Dim myform As FrmFrom_Select_file
        Dim temp_datafile As String = ""

        myform = New FrmFrom_Select_file("")
        myform.Find_File_Type = "Excel文件|*.xls;*.xlsx"
        myform.LBmain.Text = "选择要导入的Excel文件"
        myform.Lbfiletype.Text = "Excel文件:"
        myform.Text = myform.LBmain.Text
        myform.Look_Find_PathFilename = Con_会员信息格式范例文件
        If myform.ShowDialog <> Windows.Forms.DialogResult.OK Then Return -1
        datafile = myform.TxtPath_Filename.Text
        temp_datafile = ""
        Dim find_flag As Boolean = False
        N = -1
        Try
            Dim Excel_Dt As New DataTable
            Excel_Dt = ReadExcelToDatatable(datafile)
            If Excel_Dt Is Nothing Then Return 0
            If Excel_Dt.Rows.Count = 0 Then Return -1   'excel里面没有数据；不需要发出提示框，系统已发出提示框
            Dim hylb_ColID As Integer = -1
            Dim QMYE_col_Flag As Boolean = False
            Dim XFLJJE_col_flag As Boolean = False
            Dim TJRKH_col_flag As Boolean = False
            ' 卡内余额, 消费累计金额 and 推荐人卡号 are optional columns. They are read only when the header
            ' exists, so templates without them still import. The other columns are required, and
            ' a missing one raises an error that ends the import with -1.
            If Check_Dt_ColName_Exist_Flag(Excel_Dt, "卡内余额") Then QMYE_col_Flag = True
            If Check_Dt_ColName_Exist_Flag(Excel_Dt, "消费累计金额") Then XFLJJE_col_flag = True
            If Check_Dt_ColName_Exist_Flag(Excel_Dt, "推荐人卡号") Then TJRKH_col_flag = True
            For Each dr As DataRow In Excel_Dt.Rows
                If OC_DbFiledVal_Ret_StrVal(dr("会员卡号")) = "" Then
                    Continue For
                End If
                N += 1
                ReDim Preserve Hyxx_From_In_Struct(N)
                HY_Init(Hyxx_From_In_Struct(N))
                Hyxx_From_In_Struct(N).Hykh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr("会员卡号")))
                Hyxx_From_In_Struct(N).Xm = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr("姓名")))
                Hyxx_From_In_Struct(N).Xm_Py = OC_Str_Rules(Get_Py(OC_DbFiledVal_Ret_StrVal(dr("姓名"))))
                Hyxx_From_In_Struct(N).Zjh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr("证件号")))
                Hyxx_From_In_Struct(N).Dh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr("联系电话")))
                Hyxx_From_In_Struct(N).Sj = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr("手机")))
                Hyxx_From_In_Struct(N).Email = OC_DbFiledVal_Ret_StrVal(dr("email"))
                Hyxx_From_In_Struct(N).wxhy = "否"
                Hyxx_From_In_Struct(N).wxopenid = ""
                Hyxx_From_In_Struct(N).StoreName = "所有门店"
                Hyxx_From_In_Struct(N).Qq = OC_DbFiledVal_Ret_StrVal(dr("qq"))
                Hyxx_From_In_Struct(N).Sr_Disp = OC_DbFiledVal_Ret_StrVal(dr("出生日期"))
                ' A birth date that does not parse falls back to OC_Min_Date. A parsed date whose
                ' year is earlier than that year is moved forward: its month and day are kept, and
                ' the year starts at OC_Min_Date.Year and increases by one until the date is
                ' valid. A 02-29 date therefore lands on the first leap year from that point.
                If IsDate(Hyxx_From_In_Struct(N).Sr_Disp) = False Then
                    Hyxx_From_In_Struct(N).Sr_Disp = OC_Min_Date
                Else
                    Dim y As Integer = OC_Min_Date.Year
                    Do
                        If CDate(Hyxx_From_In_Struct(N).Sr_Disp).Year < y Then
                            Hyxx_From_In_Struct(N).Sr_Disp = y.ToString("0000") & "-" & CDate(Hyxx_From_In_Struct(N).Sr_Disp).Month.ToString("00") & "-" & CDate(Hyxx_From_In_Struct(N).Sr_Disp).Day.ToString("00")
                        Else
                            Exit Do
                        End If
                        If IsDate(Hyxx_From_In_Struct(N).Sr_Disp) = True Then Exit Do
                        y = y + 1
                    Loop
                End If

                ' The date is reformatted with OC_format_Date and then split into Sr_Year,
                ' Sr_Month and Sr_Day, so the text form and the three numeric columns agree.
                Hyxx_From_In_Struct(N).Sr_Disp = CDate(Hyxx_From_In_Struct(N).Sr_Disp).ToString(OC_format_Date) '转换为生日的标准式样2014-1-2(如果2014-11-2这时的“月”是11,则变为2014-11-2)
                Hyxx_From_In_Struct(N).Sr_Year = CDate(Hyxx_From_In_Struct(N).Sr_Disp).Year
                Hyxx_From_In_Struct(N).Sr_Month = CDate(Hyxx_From_In_Struct(N).Sr_Disp).Month
                Hyxx_From_In_Struct(N).Sr_Day = CDate(Hyxx_From_In_Struct(N).Sr_Disp).Day
                Hyxx_From_In_Struct(N).Dz = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr("联系地址")))
                Hyxx_From_In_Struct(N).Bz = OC_Str_Rules_BZ(OC_DbFiledVal_Ret_StrVal(dr("备注")))
                Hyxx_From_In_Struct(N).Lb = OC_DbFiledVal_Ret_StrVal(dr("会员类别"))
                Hyxx_From_In_Struct(N).Knye = 0
                If QMYE_col_Flag Then Hyxx_From_In_Struct(N).Knye = OC_DbFiledVal_Ret_DecimalVal(dr("卡内余额"))
                Hyxx_From_In_Struct(N).SaleTotalJe = 0
                If XFLJJE_col_flag Then Hyxx_From_In_Struct(N).SaleTotalJe = OC_DbFiledVal_Ret_DecimalVal(dr("消费累计金额"))
                Hyxx_From_In_Struct(N).JE_LsWfQk = 0
                Hyxx_From_In_Struct(N).JE_Allow_TzXf_Sx = OC_DbFiledVal_Ret_DecimalVal(dr("允许透支消费上限"))
                Hyxx_From_In_Struct(N).Pass = OC_DbFiledVal_Ret_StrVal(dr("卡密码"))
                Hyxx_From_In_Struct(N).Noyh_Flag = Get_xls_col_boolean_Val(OC_DbFiledVal_Ret_StrVal(dr("不享受优惠")))
                ' A blank discount cell means no discount, which is 1. A value outside the range 0
                ' to 1 is also reset to 1, so 1.5 becomes 1.
                Hyxx_From_In_Struct(N).Zk = IIf(OC_DbFiledVal_Ret_StrVal(dr("折扣")) = "", 1, OC_DbFiledVal_Ret_DecimalVal(dr("折扣")))
                If Hyxx_From_In_Struct(N).Zk < 0 Or Hyxx_From_In_Struct(N).Zk > 1 Then Hyxx_From_In_Struct(N).Zk = 1
                Hyxx_From_In_Struct(N).Xfcs_Flag = Get_xls_col_boolean_Val(OC_DbFiledVal_Ret_StrVal(dr("设有消费次数")))
                Hyxx_From_In_Struct(N).Xfcs = OC_DbFiledVal_Ret_IntegetVal(dr("允许消费次数"))
                Hyxx_From_In_Struct(N).Jfds = OC_DbFiledVal_Ret_DecimalVal(dr("积分点数"))
                Hyxx_From_In_Struct(N).Xfsj_Flag = Get_xls_col_boolean_Val(OC_DbFiledVal_Ret_StrVal(dr("设有消费时间")))
                If IsDate(OC_DbFiledVal_Ret_StrVal(dr("起始消费时间"))) Then
                    Hyxx_From_In_Struct(N).Xfsj_Start = CDate(OC_DbFiledVal_Ret_StrVal(dr("起始消费时间"))).ToString(OC_format_DateTime)
                Else
                    Hyxx_From_In_Struct(N).Xfsj_Start = OC_Min_Date
                End If
                If IsDate(OC_DbFiledVal_Ret_StrVal(dr("终止消费时间"))) Then
                    Hyxx_From_In_Struct(N).Xfsj_End = CDate(OC_DbFiledVal_Ret_StrVal(dr("终止消费时间"))).ToString(OC_format_DateTime)
                Else
                    Hyxx_From_In_Struct(N).Xfsj_End = OC_Min_Date
                End If
                Hyxx_From_In_Struct(N).Stop_Flag = False
                Hyxx_From_In_Struct(N).Xgsp_Flag = False
                Hyxx_From_In_Struct(N).Tjr = ""
                If TJRKH_col_flag Then Hyxx_From_In_Struct(N).Tjr = OC_DbFiledVal_Ret_StrVal(dr("推荐人卡号"))
                ' Each new category name is appended once. hylb_ColID starts at -1, so the first
                ' name goes into index 0, overwriting the empty slot the caller created.
                If Check_arr_samp_strval(KHLB, OC_DbFiledVal_Ret_StrVal(dr("会员类别"))) = False Then '如果类别在数组中没有找到
                    hylb_ColID = hylb_ColID + 1
                    ReDim Preserve KHLB(hylb_ColID)
                    KHLB(hylb_ColID) = OC_DbFiledVal_Ret_StrVal(dr("会员类别"))
                End If
            Next
            Return N + 1
        Catch err As Exception
            MsgBox("读取导入Excel文件的会员信息出错！" & vbCrLf & vbCrLf & err.Message, vbCritical)
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Option Compare Text makes Select Case ignore case, so "Yes", "TRUE" and "是" all map to True.
    ''' Anything else, including an empty cell, maps to False.
    ''' </summary>
    Private Function Get_xls_col_boolean_Val(ByVal temp_str As String) As Boolean
        Select Case temp_str
            Case "是", "yes", "true"
                Return True
            Case Else
                Return False
        End Select
    End Function
    ''' <summary>
    ''' Imports members from an mdb file (In_Type MDB) or from Excel (any other value). It asks the
    ''' user to confirm, then adds each card that does not already exist, with a progress form the
    ''' user can stop. Afterwards it inserts any category names not yet defined and reloads the
    ''' category list. It returns the number added, or -1 on refusal or error.
    ''' </summary>
    Public Function 从文件导入会员(ByVal In_Type As String, ByVal Prompt_Flag As Boolean) As Integer

        Dim dc As OleDbDataReader = Nothing
        Dim dc2 As OleDbDataReader = Nothing
        Dim N As Integer = 0, HYLB() As String, count As Integer, Tss_Form As frmproc_in
        Dim Jf_Temp, Czje As Decimal
        Dim HYLB_In_Hyxx As Boolean
        ReDim Hyxx_From_In_Struct(0)
        ReDim HYLB(0)
        Dim find_flag As Boolean = False
        Try
            Select Case In_Type.ToUpper()
                Case "MDB"
                    If 导入mdb_读取会员信息与类别(HYLB) = -1 Then
                        MessageBox.Show("没能读取到会员，导入失败！")
                        Return -1
                    End If
                Case Else
                    If 导入excel_读取会员信息与类别(HYLB) <= 0 Then
                        MessageBox.Show("没能读取到会员，导入失败！")
                        Return -1
                    End If
            End Select
            If MessageBox.Show("共从导入文件中读取到:" & (Hyxx_From_In_Struct.GetUpperBound(0) + 1).ToString & " 个会员资料，您确认要导入吗？" & vbCrLf & vbCrLf & "注:如果导入的会员卡号已存在将不会再导入也不会更新！", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                Return -1
            End If
            Tss_Form = New frmproc_in(1, Hyxx_From_In_Struct.GetUpperBound(0) + 1)
            Tss_Form.Show()
            For count = 0 To Hyxx_From_In_Struct.GetUpperBound(0)
                If Tss_Form.Get_End_Flag = True Then Exit For
                Tss_Form.Add_1()
                Application.DoEvents()
                Hyxx = Hyxx_From_In_Struct(count)
                ' A card that already exists is skipped and left unchanged, as the confirmation
                ' prompt warns.
                If is_Exist_hykh(Hyxx.Hykh) = True Then
                Else
                    ' The starting points and balance are taken out of the record before HY_Add.
                    ' After the add they are posted as a 手工增加积分 ledger entry and a recharge bill,
                    ' so both amounts have history rows. For example, 200 points and a balance of
                    ' 50 give a member row with 0 and 0, a +200 point row, and a recharge of 50.
                    Jf_Temp = Hyxx.Jfds
                    Czje = Hyxx.Knye
                    Hyxx.Jfds = 0
                    Hyxx.Knye = 0
                    If HY_Add("导入会员") = False Then
                        If MessageBox.Show("会员:" & Hyxx.Hykh & " 导入失改，您要继续导入吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then Return -1  '导出操作结束
                    Else
                        If Jf_Temp <> 0 Then
                            Jf_Add_Dec(Hyxx.Hykh, Jf_Temp, Now, Jf_Add_Dec_Ywlx.AddJf, "会员导入")
                        End If
                        If Czje <> 0 Then
                            HYCZD.djbh = ""
                            HYCZD.rq = Now
                            HYCZD.hykh = Hyxx.Hykh
                            HYCZD.Czje = Czje
                            HYCZD.Zsje = 0
                            HYCZD.ye = 0
                            HYCZD.jsr = OC_Curr_Gh
                            HYCZD.zdr = OC_Curr_Gh
                            HYCZD.bz = "会员导入充值"
                            HYCZD.StoreName = OC_Curr_StoreName
                            HYCZD.Jqbh = OC_Curr_jqbh
                            Hy_CZ(HYCZD)
                        End If
                        N = N + 1
                    End If
                End If
            Next
            ' The category list is reloaded before the comparison, so SysVal_Hylb_name reflects
            ' categories added since it was last read. Only non-empty names that are missing from
            ' that list are inserted, with discount 1.
            SysVal_read("会员类别")
            If Not (HYLB Is Nothing) Then
                For count = 0 To HYLB.GetUpperBound(0)
                    HYLB_In_Hyxx = False
                    For i As Integer = 0 To SysVal_Hylb_name.GetUpperBound(0)
                        If SysVal_Hylb_name(i) = HYLB(count) Then
                            HYLB_In_Hyxx = True
                        End If
                    Next
                    If HYLB_In_Hyxx = False And HYLB(count) <> "" Then
                        CNmain.RunSql("insert into 会员类别 (类别名称,折扣) values ('" & Sql_Text(HYLB(count)) & "',1)")
                    End If
                Next
            End If
            SysVal_read("会员类别") '在生成排列表时需要
            Tss_Form.Dispose()
            If Prompt_Flag = True Then
                MessageBox.Show("导入操作完成，共读取到" & (Hyxx_From_In_Struct.GetUpperBound(0) + 1) & " 个会员，导入成功了 " & N.ToString & " 个会员!")
            End If
            Return N
        Catch err As Exception
            MessageBox.Show("导入会员信息有误！" & vbCrLf & err.Message)
            Return -1
        Finally
            If Not IsNothing(dc) Then dc.Close()
            If Not IsNothing(dc2) Then dc2.Close()
            If Not IsNothing(Tss_Form) Then Tss_Form.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Writes Hyxx over the row identified by Sou_hykh. The card number itself may change; in that
    ''' case the new number must not already exist, and Hy_Chg_Hykh re-keys the related tables
    ''' inside the same transaction. The statistics columns are written only when Hyxx.NoChg_flag is
    ''' False.
    ''' </summary>
    Public Function HY_Chg(ByVal Sou_hykh As String) As Boolean
        Dim dc As OleDbDataReader = Nothing
        Dim i As Integer
        If Sou_hykh = "" Then Return False
        If Check_info() = False Then Return False
        ' The existence check for the new card runs only when the card number changes, because the
        ' unchanged number always exists.
        If Sou_hykh.ToUpper <> Hyxx.Hykh.ToUpper Then
            If is_Exist_hykh(Hyxx.Hykh) = True Then
                MessageBox.Show("会员卡号:" & Hyxx.Hykh & " 已存在，增加失败！")
                Return False
            End If
        End If
        If is_Exist_hykh(Sou_hykh) = False Then
            MessageBox.Show(Sou_hykh & " 不存在（可能已被其它用户删除或修改，操作不成功！")
            Return False
        End If

        CNmain.BeginTransaction()
        Try

            Hyxx.Chg_Rq = Now.ToString(OC_format_DateTime)
            SqlStr = "update [会员信息] set "

            SqlStr += "会员卡号='" & Sql_Text(Hyxx.Hykh) & "'"
            SqlStr += " , 姓名='" & Sql_Text(Hyxx.Xm) & "'"
            SqlStr += " , 拼音字母='" & Sql_Text(Get_Py(Hyxx.Xm)) & "'"
            SqlStr += " , 证件号='" & Sql_Text(Hyxx.Zjh) & "'"
            SqlStr += " , 联系电话='" & Sql_Text(Hyxx.Dh) & "'"
            SqlStr += " , 手机='" & Sql_Text(Hyxx.Sj) & "'"
            SqlStr += " , email='" & Sql_Text(Hyxx.Email) & "'"
            SqlStr += " , 微信会员='" & Sql_Text(Hyxx.wxhy) & "'"
            SqlStr += " , 微信openid='" & Sql_Text(Hyxx.wxopenid) & "'"
            SqlStr += " , 门店名称='" & Sql_Text(Hyxx.StoreName) & "'"
            SqlStr += " , qq='" & Sql_Text(Hyxx.Qq) & "'"
            SqlStr += " , 出生日期='" & Sql_Text(Hyxx.Sr_Disp) & "'"
            SqlStr += " , 出生日期年=" & Hyxx.Sr_Year
            SqlStr += " , 出生日期月=" & Hyxx.Sr_Month
            SqlStr += " , 出生日期日=" & Hyxx.Sr_Day
            SqlStr += " , 联系地址='" & Sql_Text(Hyxx.Dz) & "'"
            SqlStr += " , 会员类别='" & Sql_Text(Hyxx.Lb) & "'"
            SqlStr += " , 允许透支消费上限=" & Hyxx.JE_Allow_TzXf_Sx
            SqlStr += " , 消费验证方式='" & Sql_Text(Hyxx.Pass_Check_Mode) & "'"
            SqlStr += " , 卡密码='" & Sql_Text(Hyxx.Pass) & "'"
            SqlStr += " , 不享受优惠=" & Hyxx.Noyh_Flag
            SqlStr += " , 折扣=" & Hyxx.Zk
            SqlStr += " , 最后变更日期='" & Hyxx.Chg_Rq.ToString(OC_format_DateTime) & "'"
            SqlStr += " , 备注='" & Sql_Text(Hyxx.Bz) & "'"

            ' HY_Init leaves NoChg_flag True, so a normal edit leaves the sales statistics and the
            ' creation date untouched. Balance, debt and points are never written by this update.
            ' They change only through the dedicated add methods.
            If Hyxx.NoChg_flag = False Then
                SqlStr += " , 建卡日期='" & Hyxx.Creat_Rq.ToString(OC_format_DateTime) & "'"
                SqlStr += " , 最新消费日期='" & Sql_Text(Hyxx.NewSale_Rq) & "'"
                SqlStr += " , 消费累计金额=" & Hyxx.SaleTotalJe
                SqlStr += " , 最高消费金额=" & Hyxx.MaxJe
                SqlStr += " , 消费次数=" & Hyxx.Xfcs_AlreadyUse
                SqlStr += " , 返点商品消费累计金额=" & Hyxx.FdspSaleJe
                SqlStr += " , 返点商品返点累计金额=" & Hyxx.FdspFdJe
            End If
            SqlStr += " , 设有消费次数=" & Hyxx.Xfcs_Flag
            SqlStr += " , 允许消费次数=" & Hyxx.Xfcs
            SqlStr += " , 设有消费时间=" & Hyxx.Xfsj_Flag
            SqlStr += " , 起始消费时间='" & Hyxx.Xfsj_Start.ToString(OC_format_DateTime) & "'"
            SqlStr += " , 终止消费时间='" & Hyxx.Xfsj_End.ToString(OC_format_DateTime) & "'"
            SqlStr += " , 停用=" & Hyxx.Stop_Flag
            SqlStr += " , 限购商品=" & Hyxx.Xgsp_Flag
            SqlStr += " , 推荐人='" & Sql_Text(Hyxx.Tjr) & "'"

            SqlStr += " where [会员卡号]='" & Sql_Text(Sou_hykh) & "'"
            CNmain.RunSql(SqlStr.ToString)
            ' The restricted product list is replaced rather than merged. Old rows are deleted by
            ' the old card number, and the current array is inserted under the new number.
            SqlStr = "delete * from 会员限购商品 where [会员卡号]='" & Sql_Text(Sou_hykh) & "'"
            CNmain.RunSql(SqlStr.ToString)

            If Not IsNothing(Hyxx.Xgsp_spbh) Then
                For i = 0 To Hyxx.Xgsp_spbh.GetUpperBound(0)
                    SqlStr = "insert into [会员限购商品] (会员卡号,商品编号"
                    SqlStr += ") Values ("
                    SqlStr += "'" & Sql_Text(Hyxx.Hykh) & "'"
                    SqlStr += ",'" & Sql_Text(Hyxx.Xgsp_spbh(i)) & "'"
                    SqlStr += ")"
                    CNmain.RunSql(SqlStr.ToString)
                Next
            End If
            ' Runs inside the open transaction, so a failure to re-key the related tables also
            ' undoes the member update above.
            If Hy_Chg_Hykh(Sou_hykh, Hyxx.Hykh) = False Then
                CNmain.Rollback()
                Return False
            End If

            CNmain.Commit()
            Return True
        Catch err As Exception
            CNmain.Rollback()
            MsgBox("会员更改失败！" & vbCrLf & vbCrLf & err.Message, vbCritical)
            Return False
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function
    ''' <summary>
    ''' Moves every reference from SouHykh to NewHykh in six tables, and in the 推荐人 column of other
    ''' members. It opens no transaction of its own, so callers wrap it in one. Equal card numbers
    ''' return True at once without touching any table.
    ''' </summary>
    Public Function Hy_Chg_Hykh(ByVal SouHykh As String, ByVal NewHykh As String) As Boolean
        Dim Tablename(100) As String
        Try
            If SouHykh = NewHykh Then
                Return True
            End If
            ' Tablename is filled from index 1 using the shared field N. The loop then runs from 1
            ' to that count, so index 0 is never used.
            N = 0
            N = N + 1 : Tablename(N) = "会员积分表"
            N = N + 1 : Tablename(N) = "会员充值记录表"
            N = N + 1 : Tablename(N) = "零售总表"
            N = N + 1 : Tablename(N) = "出入金记录"
            N = N + 1 : Tablename(N) = "会员限购商品"
            N = N + 1 : Tablename(N) = "会员信息"
            Dim i As Integer
            For i = 1 To N
                SqlStr = "update [" & Tablename(i) & "] set [会员卡号]='" & Sql_Text(NewHykh) & "' where [会员卡号]='" & Sql_Text(SouHykh) & "'"
                CNmain.RunSql(SqlStr.ToString)
            Next
            SqlStr = "update 会员信息 set [推荐人]='" & Sql_Text(NewHykh) & "' where [推荐人]='" & Sql_Text(SouHykh) & "'"
            CNmain.RunSql(SqlStr.ToString)
            Return True
        Catch err As Exception
            MessageBox.Show("会员卡号更改失败！" & vbCrLf & err.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Adds Jf to the member's points and writes a matching row to 会员积分表 with the given business
    ''' type, current store and machine. A negative Jf deducts points; JF_TO_CZ passes -JF to zero
    ''' the balance. The update is relative, so concurrent changes are added together instead of
    ''' overwritten.
    ''' </summary>
    Public Function Jf_Add_Dec(ByVal hykh As String, ByVal Jf As Decimal, ByVal Rq As Date, ByVal Ywlx As String, ByVal Bz As String) As Boolean
        Dim N As Integer
        Try
            SqlStr = "update [会员信息] set 积分点数=积分点数+" & Jf & " where [会员卡号]='" & Sql_Text(hykh) & "'"
            CNmain.RunSql(SqlStr.ToString, N)
            SqlStr = "insert into [会员积分表] (会员卡号,积分变化,日期,业务,门店名称,机器编号,备注) "
            SqlStr += " values ('" & Sql_Text(hykh) & "'," & Jf & ",'" & Rq.ToString(OC_format_DateTime) & "','" & Sql_Text(Ywlx) & "','" & Sql_Text(OC_Curr_StoreName) & "','" & Sql_Text(OC_Curr_jqbh) & "','" & Sql_Text(Bz) & "')"
            CNmain.RunSql(SqlStr.ToString)
            Return True
        Catch err As Exception
            MsgBox("更新会员积分失败！" & vbCrLf & vbCrLf & err.Message, vbCritical)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds the points ledger from the current balances. All rows are deleted, and one 手工增加积分
    ''' row is written per member whose points are non-zero, equal to those points. The ledger total
    ''' then matches 积分点数 for each card.
    ''' </summary>
    Public Function Sys_re_Creat_JF() As Boolean
        Dim dc As OleDbDataReader = Nothing
        Try
            CNmain.RunSql("delete * from 会员积分表 ")
            SqlStr = "select 会员卡号,积分点数  from 会员信息 where 积分点数<>0"
            CNmain.RunSql(SqlStr, dc)
            While dc.Read
                SqlStr = "insert into [会员积分表] (会员卡号,积分变化,日期,业务,门店名称,机器编号,备注) " _
               & " values ('" & Sql_Text(dc("会员卡号")) & "'," & dc("积分点数") & ",'" & Now.ToString(OC_format_DateTime) & "','" & Sql_Text(Jf_Add_Dec_Ywlx.AddJf) & "','" & Sql_Text(OC_Curr_StoreName) & "','" & Sql_Text(OC_Curr_jqbh) & "','系统重建')"
                CNmain.RunSql(SqlStr.ToString)
            End While
            Return True
        Catch err As Exception
            MsgBox("系统重建-会员积分失败！" & vbCrLf & vbCrLf & err.Message, vbCritical)
            Return False
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds the recharge records. All rows are deleted, and one record per member with a
    ''' balance or debt is written for 卡内余额 minus 零售未付欠款. Hy_CZ is called with both flags False, so
    ''' balances and the cash journal are left unchanged.
    ''' </summary>
    Public Function Sys_re_Creat_knye() As Boolean

        Dim dc As OleDbDataReader = Nothing
        Try
            CNmain.RunSql("delete * from 会员充值记录表 ")
            SqlStr = "select 会员卡号,卡内余额,零售未付欠款  from 会员信息 where 卡内余额<>0 or 零售未付欠款<>0"
            CNmain.RunSql(SqlStr, dc)
            While dc.Read
                HYCZD.djbh = ""
                HYCZD.rq = Now
                HYCZD.hykh = dc("会员卡号")
                HYCZD.Czje = dc("卡内余额") - dc("零售未付欠款")
                HYCZD.Zsje = 0
                HYCZD.ye = 0
                HYCZD.jsr = OC_Curr_Gh
                HYCZD.zdr = OC_Curr_Gh
                HYCZD.bz = "系统重建"
                HYCZD.StoreName = OC_Curr_StoreName
                HYCZD.Jqbh = OC_Curr_jqbh
                Hy_CZ(HYCZD, False, False)
            End While
            Return True
        Catch err As Exception
            MsgBox("系统重建-会员卡内余额失败！" & vbCrLf & vbCrLf & err.Message, vbCritical)
            Return False
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function
    ''' <summary>
    ''' Converts all of a member's points into card balance. It does nothing and returns True when
    ''' offline, when the card is empty, when either feature switch is 0, or when there are no
    ''' positive points. For example, 250 points at a ratio of 100 give a recharge of 2.5, rounded
    ''' by the LOA_Str_dj_xsd format.
    ''' </summary>
    Public Function JF_TO_CZ(ByVal hykh As String) As Boolean
        Try
            If Cur_OffLine_State_Flag = True Then Return True
            If hykh = "" Then Return True
            If LOA_Int_JF_cz_use = 0 Then Return True
            If LOA_Int_hyjf_use = 0 Then Return True
            Dim JF As Decimal = HY_Read_jf_kyuse(hykh)
            If JF <= 0 Then Return True
            Dim temp_decval As Decimal
            ' The amount passes through Single and a formatted string, so the recharge equals the
            ' division rounded to the configured decimal places.
            Dim jf_to_czje As Single = JF / LOA_Sng_JF_cz_jebl
            temp_decval = jf_to_czje.ToString(LOA_Str_dj_xsd)
            ' The points are deducted before the recharge is posted, and neither step is in a
            ' transaction here. A recharge that fails after a successful deduction returns False,
            ' but it does not restore the points.
            If Jf_Add_Dec(hykh, JF * -1, Now, Jf_Add_Dec_Ywlx.UseJf, "积分换算充值金额:" & temp_decval.ToString(LOA_Str_dj_xsd)) = False Then Return False
            HYCZD.djbh = ""
            HYCZD.rq = Now
            HYCZD.hykh = hykh
            HYCZD.Czje = temp_decval
            HYCZD.Zsje = 0
            HYCZD.ye = 0
            HYCZD.jsr = OC_Curr_Gh
            HYCZD.zdr = OC_Curr_Gh
            HYCZD.bz = "积分换算充值金额"
            HYCZD.StoreName = OC_Curr_StoreName
            HYCZD.Jqbh = OC_Curr_jqbh
            If Hy_CZ(HYCZD) = "" Then Return False
            Return True
        Catch err As Exception
            MessageBox.Show("会员积分 换算为 卡内余额 ，操作失败！" & vbCrLf & err.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Posts one recharge and returns the new bill number, or an empty string on any failure. It
    ''' takes a bill number, inserts the 会员充值记录表 row, and then, depending on the flags, adds a cash
    ''' journal entry for Czje and raises 卡内余额 by Czje plus Zsje.
    ''' </summary>
    Public Function Hy_CZ(ByVal HYCZD As _DJStruct_HYCZD, Optional ByVal Knye_Chg_Flag As Boolean = True, Optional ByVal Crjjr_Add_Flag As Boolean = True) As String
        Dim czdjbh As String
        Dim N As Integer
        Dim temp_decval As Decimal
        Try
            czdjbh = GetORSet_New_Djbh(YwDj_Type.Hycz, True, True)
            If czdjbh = "" Then Return ""
            HYCZD.djbh = czdjbh
            ' The opening balance is read before the balance changes, so 结余 equals the new amount
            ' plus the prior spendable balance. For example, Czje 100 and Zsje 20 on a card with
            ' an available balance of 50 give 金额 120 and 结余 170.
            temp_decval = HY_Read_knye(HYCZD.hykh)
            SqlStr = "insert into [会员充值记录表] ("
            SqlStr += "[单据编号]"
            SqlStr += ",[会员卡号]"
            SqlStr += ",[备注]"
            SqlStr += ",[日期]"
            SqlStr += ",[金额]"
            SqlStr += ",[结余]"
            SqlStr += ",[经手人]"
            SqlStr += ",[制单人]"
            SqlStr += ",[门店名称]"
            SqlStr += ",[机器编号]"
            SqlStr += ")"
            SqlStr += " values ("
            SqlStr += "'" & Sql_Text(HYCZD.djbh) & "'"
            SqlStr += ",'" & Sql_Text(HYCZD.hykh) & "'"
            ' The bonus and the payment method are written into the stored remark, so the record
            ' shows both even though 金额 holds only their sum.
            If HYCZD.Zsje <> 0 Then
                HYCZD.bz = "【充值赠送:" & HYCZD.Zsje.ToString(LOA_Str_dj_xsd) & "】" & HYCZD.bz
            End If
            HYCZD.bz = HYCZD.bz & "【充值方式：" & HYCZD.Jsfs & "】"
            SqlStr += ",'" & Sql_Text(HYCZD.bz) & "'"
            SqlStr += ",###" & HYCZD.rq.ToString(OC_format_DateTime) & "###"
            SqlStr += "," & (HYCZD.Czje + HYCZD.Zsje) & ""
            SqlStr += "," & (HYCZD.Czje + HYCZD.Zsje) + temp_decval & ""
            SqlStr += ",'" & Sql_Text(HYCZD.jsr) & "'"
            SqlStr += ",'" & Sql_Text(HYCZD.zdr) & "'"
            SqlStr += ",'" & Sql_Text(HYCZD.StoreName) & "'"
            SqlStr += ",'" & Sql_Text(HYCZD.Jqbh) & "'"
            SqlStr += ")"
            CNmain.RunSql(SqlStr)

            If Crjjr_Add_Flag = True Then
                ' Only the paid amount Czje is written to the cash journal, not the bonus. An
                ' empty payment method is recorded as 现金.
                If Crjjr_Add(New _DJStruct_Crjjr With {.DjType = YwDj_Type.Hycz, .DjType_djbh = czdjbh, .gh = HYCZD.zdr, .Hykh = HYCZD.hykh, .je = HYCZD.Czje, .StoreName = HYCZD.StoreName, .Jsfs = IIf(HYCZD.Jsfs = "", "现金", HYCZD.Jsfs), .Rq = HYCZD.rq, .Ywy = "", .Bz = HYCZD.bz, .Jqbh = HYCZD.Jqbh}) = False Then
                    Return ""
                End If
            End If
            If Knye_Chg_Flag = True Then
                If Hy_knye_Add(HYCZD.hykh, HYCZD.Czje + HYCZD.Zsje) = False Then
                    Return ""
                End If
            End If
            Return czdjbh
        Catch err As Exception
            MessageBox.Show("会员充值失败！" & vbCrLf & err.Message)
            Return ""
        End Try
    End Function

    Public Function Hy_Chg_Pass(ByVal hykh As String, ByVal NewPass As String) As Boolean
        Try
            CNmain.RunSql("update 会员信息 set 卡密码='" & Sql_Text(NewPass) & "' where 会员卡号='" & Sql_Text(hykh) & "'")
            Return True
        Catch err As Exception
            MessageBox.Show("会员更改密码失败！" & vbCrLf & err.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Adds one sale to the running totals. Cumulative sales and the rebate totals grow by the
    ''' given amounts, the use count grows by 1 only for a positive sale, the latest sale date is
    ''' stamped, and the highest single purchase is replaced when this sale exceeds it. A refund
    ''' (negative SaleJe) therefore lowers the totals without changing the count.
    ''' </summary>
    Public Function Hy_Ls_Set_Val(ByVal hykh As String, ByVal rq As Date, ByVal SaleJe As Decimal, ByVal Hj_Fdsphjje As Decimal, ByVal Hj_Fdspfdje As Decimal)
        Dim Zdxfje As Decimal
        Try
            Zdxfje = HY_Read_Val(hykh, "最高消费金额")
            SqlStr = "update 会员信息 set 消费累计金额=消费累计金额+" & SaleJe
            SqlStr += ", 返点商品消费累计金额 = 返点商品消费累计金额 + " & Hj_Fdsphjje
            SqlStr += ", 返点商品返点累计金额 = 返点商品返点累计金额 + " & Hj_Fdspfdje

            If SaleJe > 0 Then SqlStr += ", 消费次数 = 消费次数 + " & 1
            SqlStr += ", 最新消费日期 = '" & rq.ToString(OC_format_DateTime) & "'"
            If SaleJe > Zdxfje Then SqlStr += ",最高消费金额=" & SaleJe
            SqlStr += " where 会员卡号 = '" & Sql_Text(hykh) & "'"
            CNmain.RunSql(SqlStr)
            Return True
        Catch err As Exception
            MsgBox("会员更新累计项目失败！" & vbCrLf & vbCrLf & err.Message, vbCritical)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Finds the points ratio for a product through its category code. A product category with no
    ''' row in 类别积分设置表 yields 0, as does any error.
    ''' </summary>
    Public Function Get_jfbl_spbh(ByVal Spbh As String) As Decimal
        Dim dc As OleDbDataReader = Nothing
        Dim Sp As New Class_SP
        Try
            SqlStr = "select [积分比率] from 类别积分设置表 where [项目]='商品' and [类别编号]='" & Sql_Text(Sp.SP_Read_Val(Spbh, "类别")) & "'"
            CNmain.RunSql(SqlStr, dc)
            If dc.HasRows = False Then
                Return 0
            End If
            dc.Read()
            Return OC_DbFiledVal_Ret_DecimalVal(dc("积分比率"))
        Catch err As Exception
            MessageBox.Show("读取商品类别对应的积分换算比率换败!" & vbCrLf & err.Message)
            Return 0
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function
    ''' <summary>
    ''' Works like Get_jfbl_spbh, but uses the member category with 项目 = 会员.
    ''' </summary>
    Public Function Get_jfbl_hykh(ByVal hykh As String) As Decimal
        Dim dc As OleDbDataReader = Nothing
        Try
            SqlStr = "select [积分比率] from 类别积分设置表 where [项目]='会员' and [类别编号]='" & Sql_Text(HY_Read_Val(hykh, "会员类别")) & "'"
            CNmain.RunSql(SqlStr, dc)
            If dc.HasRows = False Then
                Return 0
            End If
            dc.Read()
            Return OC_DbFiledVal_Ret_DecimalVal(dc("积分比率"))
        Catch err As Exception
            MessageBox.Show("读取会员类别对应的积分换算比率换败!" & vbCrLf & err.Message)
            Return 0
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function
    ''' <summary>
    ''' Upgrades the member's category using up to five configured tiers, checked in index order.
    ''' The first non-empty tier whose cumulative threshold is met, or whose single-purchase
    ''' threshold is exceeded, is chosen. When LOA_Int_Hylb_Up_Disa_dec is 1, the change is applied
    ''' only if that tier's index is lower than the current one.
    ''' </summary>
    Public Function Hy_Lb_Up(ByVal hykh As String) As Boolean
        Try
            If LOA_Int_hy_Vip_Up_use = 0 Then Return True
            If Cur_OffLine_State_Flag = True Then Return True
            Dim XfljjeVal As Decimal
            Dim ZdxfjeVal As Decimal
            Dim Up_HYLB_N As String
            Dim Up_HYLB_Index As Integer
            Dim Cur_HYLB_N As String
            Dim Cur_HYLB_N_2 As Integer
            Dim UP_N As Integer
            XfljjeVal = HY_Read_Val(hykh, "消费累计金额")
            ZdxfjeVal = HY_Read_Val(hykh, "最高消费金额")
            Up_HYLB_N = ""
            Up_HYLB_Index = 100
            Cur_HYLB_N = HY_Read_lb(hykh)
            ' 100 stands for a current category that is not among the five tiers. With the
            ' downgrade guard on, any matching tier then counts as lower and is applied. For
            ' example, a current category at index 2 moves to a matched index 1, but not to a
            ' matched index 3.
            Cur_HYLB_N_2 = 100
            For UP_N = 0 To 4
                If LOA_Str_hy_vip_Up_name(UP_N) <> "" And LOA_Str_hy_vip_Up_name(UP_N) = Cur_HYLB_N Then
                    Cur_HYLB_N_2 = UP_N
                    Exit For
                End If
            Next
            For UP_N = 0 To 4
                If LOA_Str_hy_vip_Up_name(UP_N) <> "" Then
                    If (XfljjeVal >= LOA_Sng_hy_vip_Up_ljxf(UP_N) Or ZdxfjeVal > LOA_Sng_hy_vip_Up_xfje(UP_N)) Then
                        Up_HYLB_N = LOA_Str_hy_vip_Up_name(UP_N)
                        Up_HYLB_Index = UP_N
                        Exit For
                    End If
                End If
            Next
            If Up_HYLB_N <> "" Then
                If LOA_Int_Hylb_Up_Disa_dec = 1 Then
                    If Up_HYLB_Index < Cur_HYLB_N_2 Then
                        CNmain.RunSql("update 会员信息 set 会员类别 ='" & Sql_Text(Up_HYLB_N) & "' where 会员卡号='" & Sql_Text(hykh) & "'")
                    End If
                Else
                    CNmain.RunSql("update 会员信息 set 会员类别 ='" & Sql_Text(Up_HYLB_N) & "' where 会员卡号='" & Sql_Text(hykh) & "'")
                End If
            End If
            Return True
        Catch err As Exception
            MessageBox.Show("会员类别 升级失败！" & vbCrLf & err.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Hy_knye_Add and Hy_LsWfQk_Add adjust a column by a relative amount, so a negative je lowers
    ''' it. Neither writes a history row; Hy_CZ supplies the record for recharges.
    ''' </summary>
    Public Function Hy_knye_Add(ByVal hykh As String, ByVal je As Decimal) As Boolean
        Try
            SqlStr = "update [会员信息] set 卡内余额=卡内余额+" & je & " where [会员卡号]='" & Sql_Text(hykh) & "'"
            CNmain.RunSql(SqlStr)
            Return True
        Catch err As Exception
            MsgBox("会员更新卡内余额失败！" & vbCrLf & vbCrLf & err.Message, vbCritical)
            Return False
        End Try
    End Function
    Public Function Hy_LsWfQk_Add(ByVal hykh As String, ByVal je As Decimal) As Boolean
        Try
            SqlStr = "update [会员信息] set 零售未付欠款=零售未付欠款+" & je & " where [会员卡号]='" & Sql_Text(hykh) & "'"
            CNmain.RunSql(SqlStr)
            Return True
        Catch err As Exception
            MsgBox("会员更新零售未付欠款失败！" & vbCrLf & vbCrLf & err.Message, vbCritical)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Deletes each listed card from its tables and logs each deletion. The operator must hold the
    ''' 删除会员 permission. When called from a merge (Work_HyHB_Flag True), the points and recharge
    ''' ledgers are kept so HY_HB can re-key them to the surviving card.
    ''' </summary>
    Public Function HY_Del(ByVal hykh() As String, ByVal Work_HyHB_Flag As Boolean) As Boolean
        Dim dc As OleDbDataReader = Nothing
        Dim Tablename() As String
        Dim i, k As Integer
        If OC_Check_Ygqx("删除会员", True, "") = False Then Return False
        ' GetUpperBound(0) is -1 only for a zero-length array, which means nothing was selected.
        If hykh.GetUpperBound(0) = -1 Then MsgBox("请先选择一个会员！", vbInformation) : Return False
        Try
            For i = 0 To hykh.GetUpperBound(0)
                ReDim Tablename(100)
                N = 0
                N = N + 1 : Tablename(N) = "会员信息"
                If Work_HyHB_Flag = False Then
                    N = N + 1 : Tablename(N) = "会员积分表"
                    N = N + 1 : Tablename(N) = "会员充值记录表"
                End If
                N = N + 1 : Tablename(N) = "会员限购商品"
                For k = 1 To N
                    SqlStr = "delete * from  [" & Tablename(k) & "]  where [会员卡号]='" & Sql_Text(hykh(i)) & "'"
                    CNmain.RunSql(SqlStr.ToString)
                Next
                If Work_HyHB_Flag = False Then
                    Sysrec_Add(Now, OC_Curr_Gh, "删除会员:" & hykh(i))
                Else
                    Sysrec_Add(Now, OC_Curr_Gh, "合并会员,删除旧会员:" & hykh(i))
                End If
            Next
            Return True
        Catch err As Exception
            MsgBox("删除会员出错！" & vbCrLf & vbCrLf & err.Message, vbCritical)
            Return False
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function
    Public Function is_Exist_hykh(ByVal hykh As String) As Boolean
        Dim dc As OleDbDataReader = Nothing
        Try
            SqlStr = "select 会员卡号 from [会员信息] where [会员卡号]='" & Sql_Text(hykh) & "'"
            CNmain.RunSql(SqlStr.ToString, dc)
            If dc.HasRows = False Then
                Return False
            Else
                Return True
            End If
        Catch err As Exception
            MsgBox("检测会员卡号是否存在:操作失败！" & vbCrLf & vbCrLf & err.Message, vbCritical)
            Return False
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function
    Public Function is_Exist_Xm(ByVal Xm As String) As Boolean
        Dim dc As OleDbDataReader = Nothing
        If IsNothing(Xm) Then Return False
        If Xm = "" Then Return False
        Try
            SqlStr = "select 会员卡号 from [会员信息] where [姓名]='" & Sql_Text(Xm) & "'"
            CNmain.RunSql(SqlStr.ToString, dc)
            If dc.HasRows = False Then
                Return False
            Else
                Return True
            End If
        Catch err As Exception
            MsgBox("检测姓名是否存在:操作失败！" & vbCrLf & vbCrLf & err.Message, vbCritical)
            Return False
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function
    Public Function is_Exist_Sj(ByVal sj As String) As Boolean
        Dim dc As OleDbDataReader = Nothing
        If IsNothing(sj) Then Return False
        If sj = "" Then Return False
        Try
            SqlStr = "select 会员卡号 from [会员信息] where [手机]='" & Sql_Text(sj) & "'"
            CNmain.RunSql(SqlStr.ToString, dc)
            If dc.HasRows = False Then
                Return False
            Else
                Return True
            End If
        Catch err As Exception
            MsgBox("检测手机是否存在:操作失败！" & vbCrLf & vbCrLf & err.Message, vbCritical)
            Return False
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function
    ''' <summary>
    ''' Proposes the next card number from the highest existing one in descending sort order. When
    ''' OC_Bh_Add_1 returns its input unchanged, no number can be derived, so the user is told and
    ''' an empty string is returned. An empty table also returns an empty string.
    ''' </summary>
    Public Function Get_HY_New_hykh() As String
        Dim dc As OleDbDataReader = Nothing
        Dim SOU_HYKH As String = ""
        Dim NEW_HYKH As String = ""
        Try
            SqlStr = "select top 1 会员卡号 from [会员信息] "
            SqlStr += " order by 会员卡号 desc"
            CNmain.RunSql(SqlStr.ToString, dc)
            If dc.HasRows = False Then
                MessageBox.Show("没能找到一个会员，因此不能从上一个会员卡号计算得出新的卡号！")
                Return ""
            Else
                dc.Read()
                SOU_HYKH = OC_DbFiledVal_Ret_StrVal(dc("会员卡号")).Trim
                NEW_HYKH = OC_Bh_Add_1(SOU_HYKH)
                If SOU_HYKH = NEW_HYKH Then
                    MessageBox.Show("搜索到的最大卡号 " & SOU_HYKH & " 的后面不是数字，不能生成新卡号！")
                    Return ""
                Else
                    Return NEW_HYKH
                End If
            End If
        Catch err As Exception
            MsgBox("获取新会员卡号出错！" & vbCrLf & vbCrLf & err.Message, vbCritical)
            Return ""
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function
    ''' <summary>
    ''' Generic single-column reader used throughout the class. The field name is placed in brackets
    ''' as given. It returns Nothing for a missing card, a null value or an error, so callers that
    ''' convert the result get an empty string, 0 or False in those cases.
    ''' </summary>
    Public Function HY_Read_Val(ByVal hykh As String, ByVal Field_Name As String) As Object
        Dim dc As OleDbDataReader = Nothing
        Try
            SqlStr = "select [" & Field_Name & "] from [会员信息] where [会员卡号]='" & Sql_Text(hykh) & "'"
            CNmain.RunSql(SqlStr.ToString, dc)
            If dc.HasRows = False Then Return Nothing
            dc.Read()
            If IsDBNull(dc(Field_Name)) Then
                Return Nothing
            Else
                Return dc(Field_Name)
            End If
        Catch err As Exception
            MsgBox("读取会员信息出错！" & vbCrLf & vbCrLf & err.Message, vbCritical)
            Return Nothing
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns the category discount. A missing category, or a stored 0, is treated as 1 (no
    ''' discount); an error returns 0.
    ''' </summary>
    Public Function HY_Read_hylb_ZK(ByVal hylb As String) As Decimal
        Dim dc As OleDbDataReader = Nothing
        Try
            SqlStr = "select 折扣 from [会员类别] where [类别名称]='" & Sql_Text(hylb) & "'"
            CNmain.RunSql(SqlStr.ToString, dc)
            If dc.HasRows = False Then
                Return 1
            End If
            dc.Read()
            If OC_DbFiledVal_Ret_DecimalVal(dc("折扣")) = 0 Then Return 1
            Return OC_DbFiledVal_Ret_DecimalVal(dc("折扣"))
        Catch err As Exception
            MsgBox("读取 会员类别 的 折扣出错！" & vbCrLf & vbCrLf & err.Message, vbCritical)
            Return 0
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function
    ''' <summary>
    ''' Chooses the member price and discount for a product, based on the pricing mode
    ''' LOA_Str_hyjjfs. It returns False, leaving Ret_dj and Ret_Zk unchanged, when there is no card
    ''' or the member has 不享受优惠 set. A mode that matches no case returns True with both values at
    ''' -1.
    ''' </summary>
    Public Function Get_Sp_Hy_DjAndZk(ByVal spbh As String, ByVal ck As String, ByVal hykh As String, ByRef Ret_dj As Decimal, ByRef Ret_Zk As Decimal) As Boolean
        Dim rtdj As Decimal
        Dim HYLB As String
        Dim YhZk As Decimal
        Dim RetYh As Boolean
        Dim Spwl As Class_SP
        Dim LsjVal, HyjVal, ZkVal, Fdsphjje As Decimal
        Dim Jffl_str As String
        Dim ABC As String
        Dim tempval As Decimal
        Dim count As Integer
        Dim temp_tcbfb As Decimal
        If hykh = "" Then Return False
        '不享受优惠时强制为真正原价，即降价为零，就是以零售价进入
        If HY_Read_Val(hykh, "不享受优惠") = True Then Return False
        rtdj = -1
        YhZk = -1
        Spwl = New Class_SP
        HYLB = ""
        HYLB = HY_Read_Val(hykh, "会员类别")
        LsjVal = 0 : HyjVal = 0 : Fdsphjje = 0 : Jffl_str = ""
        Spwl.SP_Read_LsjAndLszk(spbh, OC_Curr_StoreName, LsjVal, Fdsphjje, Jffl_str, HyjVal)

        ' The two 会员价 modes take the product's member price. 会员价_零售折扣 also passes on the product's
        ' retail discount. The other modes start from the retail price and take the discount from
        ' the product-category table, the member record, or the member-category table.
        Select Case LOA_Str_hyjjfs
            Case "会员价"
                YhZk = 1
                rtdj = HyjVal
            Case "会员价_零售折扣"
                YhZk = Fdsphjje
                rtdj = HyjVal
            Case "商品会员类别折扣"
                YhZk = Spwl.SP_Read_HyLB_ZK(spbh, HYLB)
                rtdj = LsjVal
            Case "会员折扣"
                YhZk = CDec(CStr(HY_Read_Val(hykh, "折扣")))
                rtdj = LsjVal
            Case "会员类别折扣"
                YhZk = HY_Read_hylb_ZK(HYLB)
                rtdj = LsjVal
            Case "商品打折"
                rtdj = LsjVal
                YhZk = 1
                Dim ljxf As Decimal = HY_Read_Val(hykh, "消费累计金额")
                ' Tiers are scanned from the highest index down; a threshold of -1 marks an unused
                ' tier. For example, thresholds 0, 1000, 5000 and -1 with 2000 of cumulative
                ' spending skip tier 3, fail tier 2, and take the discount of tier 1.
                For count = 3 To 0 Step -1
                    If LOA_Sng_hyjj_ljxf(count) > -1 Then
                        If ljxf >= LOA_Sng_hyjj_ljxf(count) And LOA_Sng_hyjj_spzk(count) <> 0 Then
                            YhZk = LOA_Sng_hyjj_spzk(count)
                            Exit For
                        End If
                    End If
                Next
        End Select
        Ret_dj = rtdj
        Ret_Zk = YhZk
        Return True
    End Function
    ''' <summary>
    ''' Builds the short member summary shown for a parked sale. It loads the card into Hyxx, then
    ''' appends one comma-prefixed item for each keyword found in Loc_Str_QTLS_Disp_Hyxx, in a fixed
    ''' order. The leading comma is trimmed at the end, so a setting naming 姓名 and 手机 yields the
    ''' name and the phone joined by one comma.
    ''' </summary>
    Public Function Get_Hy_Disp_Qtls_Info(ByVal hykh As String) As String  '获取挂单会员主要信息
        Dim Tempstr As String = ""
        HY_Read(hykh)
        Tempstr &= IIf(Loc_Str_QTLS_Disp_Hyxx.IndexOf("姓名") < 0, "", "," & Hyxx.Xm)
        Tempstr &= IIf(Loc_Str_QTLS_Disp_Hyxx.IndexOf("出生日期") < 0, "", "," & Hyxx.Sr_Disp)
        Tempstr &= IIf(Loc_Str_QTLS_Disp_Hyxx.IndexOf("可用积分") < 0, "", ",积分:" & Hyxx.Jfds.ToString(OC_format_Num))
        Tempstr &= IIf(Loc_Str_QTLS_Disp_Hyxx.IndexOf("卡内余额") < 0, "", ",余额:" & (Hyxx.Knye - Hyxx.JE_LsWfQk).ToString(LOA_Str_dj_xsd))
        Tempstr &= IIf(Loc_Str_QTLS_Disp_Hyxx.IndexOf("手机") < 0, "", "," & Hyxx.Sj)
        Tempstr &= IIf(Loc_Str_QTLS_Disp_Hyxx.IndexOf("联系电话") < 0, "", "," & Hyxx.Dh)
        Tempstr &= IIf(Loc_Str_QTLS_Disp_Hyxx.IndexOf("消费累计金额") < 0, "", ",累计消费:" & Hyxx.SaleTotalJe.ToString(LOA_Str_dj_xsd))
        Tempstr &= IIf(Loc_Str_QTLS_Disp_Hyxx.IndexOf("会员类别") < 0, "", "," & Hyxx.Lb)
        Tempstr &= IIf(Loc_Str_QTLS_Disp_Hyxx.IndexOf("享受会员优惠") < 0, "", IIf(Hyxx.Noyh_Flag = True, ",无优惠", ",可享受优惠"))
        Tempstr &= IIf(Loc_Str_QTLS_Disp_Hyxx.IndexOf("地址") < 0, "", "," & Hyxx.Dz)

        Tempstr = Tempstr.Trim(",")
        Return Tempstr
    End Function
    ''' <summary>
    ''' Merges Souhykh into Dsghykh in one transaction. The source's totals, balance, debt and
    ''' points are added to the destination, and the highest purchase is raised if the source's is
    ''' larger. The source is then deleted with its ledgers kept, every reference is re-keyed to the
    ''' destination, and the merge is logged. For example, 30 source points and 50 destination
    ''' points leave 80.
    ''' </summary>
    Public Function HY_HB(ByVal Souhykh As String, ByVal Dsghykh As String) As Boolean
        Dim dc As OleDbDataReader = Nothing
        Dim dc2 As OleDbDataReader = Nothing
        If Souhykh = "" Or Dsghykh = "" Then MessageBox.Show("请先选择卡号！") : Return False
        If Souhykh = Dsghykh Then MessageBox.Show("两个会员卡号相同，无需合并!") : Return False
        Dim maxje_des, maxje_sou As Decimal
        maxje_des = 0 : maxje_sou = 0
        CNmain.BeginTransaction()
        Try
            CNmain.RunSql("select * from 会员信息  where [会员卡号]='" & Sql_Text(Souhykh) & "'", dc)
            If dc.HasRows = False Then
                CNmain.Rollback()
                MessageBox.Show("会员卡号:" & Souhykh & " 不存在！")
                Return False
            End If
            CNmain.RunSql("select * from 会员信息  where [会员卡号]='" & Sql_Text(Dsghykh) & "'", dc2)
            If dc2.HasRows = False Then
                CNmain.Rollback()
                MessageBox.Show("会员卡号:" & Dsghykh & " 不存在！")
                Return False
            End If
            dc2.Read()
            maxje_des = dc2("最高消费金额")
            ' The destination reader is closed after its one value is read. The source reader
            ' stays open because the update below takes its amounts from it.
            dc2.Close()

            dc.Read()
            maxje_sou = dc("最高消费金额")
            SqlStr = "update 会员信息 set "

            SqlStr += " 消费累计金额=消费累计金额+" & OC_DbFiledVal_Ret_DecimalVal(dc("消费累计金额"))
            SqlStr += " , 消费次数=消费次数+" & OC_DbFiledVal_Ret_DecimalVal(dc("消费次数"))
            SqlStr += " , 返点商品消费累计金额=返点商品消费累计金额+" & OC_DbFiledVal_Ret_DecimalVal(dc("返点商品消费累计金额"))
            SqlStr += " , 卡内余额=卡内余额+" & OC_DbFiledVal_Ret_DecimalVal(dc("卡内余额"))
            SqlStr += " , 零售未付欠款=零售未付欠款+" & OC_DbFiledVal_Ret_DecimalVal(dc("零售未付欠款"))
            SqlStr += " , 返点商品返点累计金额=返点商品返点累计金额+" & OC_DbFiledVal_Ret_DecimalVal(dc("返点商品返点累计金额"))
            SqlStr += " , 积分点数=积分点数+" & OC_DbFiledVal_Ret_DecimalVal(dc("积分点数"))
            If maxje_sou > maxje_des Then
                SqlStr += " , 最高消费金额=" & OC_DbFiledVal_Ret_DecimalVal(dc("最高消费金额"))
            End If

            SqlStr += " where 会员卡号='" & Sql_Text(Dsghykh) & "'"
            CNmain.RunSql(SqlStr)
            ' The order matters. HY_Del removes the source member row but keeps the ledgers, and
            ' Hy_Chg_Hykh then moves those ledgers, sales and referrer links to the destination.
            ' Any failure jumps to 失败, which rolls back the whole merge.
            If HY_Del(New String() {Souhykh}, True) = False Then GoTo 失败
            If Hy_Chg_Hykh(Souhykh, Dsghykh) = False Then GoTo 失败
            If Sysrec_Add(Now, OC_Curr_Gh, "合并会员:" & Souhykh & " 到会员:" & Dsghykh) = False Then GoTo 失败

            CNmain.Commit()
            Return True
        Catch err As Exception
            CNmain.Rollback()
            MessageBox.Show("合并会员操作失败！" & vbCrLf & err.Message)
            Return False
        Finally
            If Not IsNothing(dc) Then dc.Close()
            If Not IsNothing(dc2) Then dc2.Close()
        End Try
失败:
        CNmain.Rollback()
        If Not IsNothing(dc) Then dc.Close()
        If Not IsNothing(dc2) Then dc2.Close()
        Return False
    End Function
    ''' <summary>
    ''' Opens the member finder in single-selection mode and returns the first selected card, or an
    ''' empty string if the user cancels. A non-empty search text filters by card number (卡号), or by
    ''' several text columns with stopped cards excluded (综合查询).
    ''' </summary>
    Public Function Get_Simp_Hykh(ByVal Find_hykh As String, ByVal Find_mode As String) As String
        Dim HYFORM As New frmhyxx_find
        Dim N As Integer
        If HYFORM Is Nothing OrElse HYFORM.IsDisposed Then N = 1 Else N = 0
        If N <> 0 Then Return ""
        HYFORM.Set_Window_Work_State("单选")
        If Find_hykh <> "" Then
            Select Case Find_mode
                Case "卡号"
                    SqlStr = "[会员卡号] like '%" & Sql_Text(Find_hykh) & "%'"
                Case "综合查询"
                    SqlStr = " ([备注] like '%" & Sql_Text(Find_hykh) & "%' or [拼音字母] like '%" & Sql_Text(Find_hykh) & "%' or [会员卡号] like '%" & Sql_Text(Find_hykh) & "%' or [姓名] like '%" & Sql_Text(Find_hykh) & "%' or [证件号] like '%" & Sql_Text(Find_hykh) & "%' or [联系电话] like '%" & Sql_Text(Find_hykh) & "%'  or [手机] like '%" & Sql_Text(Find_hykh) & "%' or [联系地址] like '%" & Sql_Text(Find_hykh) & "%')"
                    SqlStr += " and 停用 =false "
            End Select
            HYFORM.Set_Window_Findsql(SqlStr, True)
        End If
        HYFORM.WindowState = FormWindowState.Normal
        If HYFORM.ShowDialog = Windows.Forms.DialogResult.OK Then
            Return HYFORM.Select_HY_2(0)
        Else
            Return ""
        End If
    End Function
    Public Function OPEN_window_HY_Add() As Boolean

        Dim HYFORM As New frmhyxx("")
        If HYFORM.Set_Window_Work_State("增加会员") = False Then
            HYFORM.Dispose()
            Return False
        End If
        HYFORM.ShowDialog()
        Return True
    End Function
    ''' <summary>
    ''' The window opens read-only unless the operator holds the 更改会员 permission. That check passes
    ''' False, so lacking the permission only lowers the mode.
    ''' </summary>
    Public Function OPEN_window_HY_LOOK(ByVal hykh As String) As Boolean
        If IsNothing(hykh) Or hykh = "" Then hykh = ""
        Dim HYFORM As New frmhyxx(hykh)
        Dim work_state As String
        work_state = "查看会员"
        If OC_Check_Ygqx("更改会员", False, "") Then work_state = "更改会员"
        If HYFORM.Set_Window_Work_State(work_state) = False Then
            HYFORM.Dispose()
            Return False
        End If
        HYFORM.ShowDialog()
        Return True
    End Function
    ''' <summary>
    ''' 会员合并（菜单【会员合并】、会员信息【工具】）：把 Souhykh 的积分、余额和记录并入要保留的会员，再删除 Souhykh。
    ''' Souhykh 为空时先选择。
    ''' </summary>
    Public Function OPEN_window_HY_HB(ByVal Souhykh As String) As Boolean
        If Not OC_Check_Ygqx("删除会员", True, "") Then Return False
        If Souhykh = "" Then
            MessageBox.Show("请选择要被合并（合并后将被删除）的会员！", "会员合并")
            Souhykh = Get_Simp_Hykh("", "卡号")
            If Souhykh = "" Then Return False
        End If
        MessageBox.Show("请选择要保留的会员，会员【" & Souhykh & "】将合并到该会员！", "会员合并")
        Dim Dsghykh As String = Get_Simp_Hykh("", "卡号")
        If Dsghykh = "" Then Return False
        If MessageBox.Show("您确认要把会员【" & Souhykh & "】合并到会员【" & Dsghykh & "】吗？" & vbCrLf & "合并后会员【" & Souhykh & "】将被删除！", "会员合并", MessageBoxButtons.YesNo) = DialogResult.No Then Return False
        If HY_HB(Souhykh, Dsghykh) = False Then Return False
        MessageBox.Show("会员合并完成！", "提示")
        Return True
    End Function
    ''' <summary>
    ''' 会员补卡、换卡：把会员的卡号 Souhykh 改为新卡号，积分、充值、零售等记录随之改到新卡号。
    ''' </summary>
    Public Function OPEN_window_Hy_Chg_Hykh(ByVal Souhykh As String) As Boolean
        ' The rename is wrapped in a transaction here because Hy_Chg_Hykh opens none. The new
        ' number is cleaned with OC_Str_Rules and must differ from the old one and not exist yet.
        If Not OC_Check_Ygqx("更改会员", True, "") Then Return False
        If Souhykh = "" Then Souhykh = Get_Simp_Hykh("", "卡号")
        If Souhykh = "" Then Return False
        If is_Exist_hykh(Souhykh) = False Then MessageBox.Show("会员卡号:" & Souhykh & " 不存在！") : Return False
        Dim NewHykh As String = OC_Str_Rules(InputBox("请输入会员【" & Souhykh & "】的新卡号：", "会员补卡、换卡", ""))
        If NewHykh = "" Then Return False
        If NewHykh = Souhykh Then MessageBox.Show("新卡号与原卡号相同！") : Return False
        If is_Exist_hykh(NewHykh) Then MessageBox.Show("新卡号:" & NewHykh & " 已经存在，不能使用！") : Return False
        CNmain.BeginTransaction()
        If Hy_Chg_Hykh(Souhykh, NewHykh) = False Then
            CNmain.Rollback()
            Return False
        End If
        CNmain.Commit()
        MessageBox.Show("会员卡号已由【" & Souhykh & "】更改为【" & NewHykh & "】！", "提示")
        Return True
    End Function
    ''' <summary>
    ''' Maps a WeChat openid to a card number. No match returns an empty string, and a query error
    ''' returns Nothing.
    ''' </summary>
    Public Function Get_Wx_openid_TO_hykh(ByVal openid As String) As String
        Dim dc As OleDbDataReader = Nothing
        Try
            SqlStr = "select 会员卡号 from [会员信息] where [微信openid]='" & Sql_Text(openid) & "'"
            CNmain.RunSql(SqlStr.ToString, dc)
            If dc.HasRows = False Then
                Return ""
            End If
            dc.Read()
            Return dc("会员卡号")
        Catch err As Exception
            MsgBox("从 openid 筛选会员卡号 失败！" & vbCrLf & vbCrLf & err.Message, vbCritical)
            Return Nothing
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function
    ''' <summary>
    ''' Computes referral points for up to two levels of referrers. Level 1 is the buyer's referrer,
    ''' and level 2 is that referrer's referrer. Each gets Sale_JF times its configured rate,
    ''' truncated with Fix when points are earned per purchase. For example, 37 points at a rate of
    ''' 0.1 give 3.7, which becomes 3. The method returns False when the feature or the level 1 rate
    ''' is off, or when there is no referrer.
    ''' </summary>
    Public Function CMP_TJR_JfFl(ByVal hykh As String, ByVal Sale_JF As Decimal, ByRef Ret_hykh() As String, ByRef Ret_jf() As Decimal) As Boolean
        Ret_hykh = Nothing : Ret_jf = Nothing
        Dim tjr_hykh As String
        Dim tjr_tjr_hykh As String
        Try
            If LOA_Int_Hy_JfFL_use = 0 Then Return False
            If LOA_Sng_Hy_JfFL_level_1 <= 0 Then Return False
            tjr_hykh = Get_hy_tjr(hykh)
            If tjr_hykh = "" Then Return False
            ReDim Preserve Ret_hykh(0)
            Ret_hykh(0) = tjr_hykh
            ReDim Preserve Ret_jf(0)

            Ret_jf(0) = Sale_JF * LOA_Sng_Hy_JfFL_level_1
            If LOA_Str_hy_jffs = "单次消费" Then Ret_jf(0) = Fix(Ret_jf(0))

            ' Level 2 is optional. A zero rate or a missing second referrer still returns True,
            ' with only level 1 filled.
            If LOA_Sng_Hy_JfFL_level_2 <= 0 Then Return True
            tjr_tjr_hykh = Get_hy_tjr(tjr_hykh)
            If tjr_tjr_hykh = "" Then Return True
            ReDim Preserve Ret_hykh(1)
            Ret_hykh(1) = tjr_tjr_hykh
            ReDim Preserve Ret_jf(1)
            Ret_jf(1) = Sale_JF * LOA_Sng_Hy_JfFL_level_2
            If LOA_Str_hy_jffs = "单次消费" Then Ret_jf(1) = Fix(Ret_jf(1))
            Return True
        Catch err As Exception
            MsgBox("计算会员推荐人积分失败！" & vbCrLf & vbCrLf & err.Message, vbCritical)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the referrer card stored on a member. A missing card, an empty value or an error all
    ''' give an empty string, which CMP_TJR_JfFl treats as no referrer.
    ''' </summary>
    Private Function Get_hy_tjr(ByVal hykh As String) As String
        Dim dc As OleDbDataReader = Nothing
        Try
            SqlStr = "select 推荐人 from [会员信息] "
            SqlStr += " where 会员卡号 ='" & Sql_Text(hykh) & "'"
            CNmain.RunSql(SqlStr.ToString, dc)
            If dc.HasRows = False Then
                Return ""
            End If
            dc.Read()
            Return OC_DbFiledVal_Ret_StrVal(dc("推荐人"))
        Catch err As Exception
            MsgBox("获取会员推荐人失败！" & vbCrLf & vbCrLf & err.Message, vbCritical)
            Return ""
        Finally
            If Not IsNothing(dc) Then dc.Close()
        End Try
    End Function
End Class
