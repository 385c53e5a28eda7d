' Keeps and applies retail promotions stored in table 零售活动, with per-item lines in 零售活动_捆绑销售, and
' fills the checkout grid on frmqt with their prices. Each promotion type has a Read_ALL function
' that maps rows into its own structure and an Add function that flattens that structure into
' _LS_HD_Table and _LS_HD_KBXS_Table for HD_add, which inserts both inside one transaction. At
' checkout, Check_HD repeatedly asks CheckHD_ZB to try the automatic types in a fixed order; each
' per-type matcher claims grid rows whose 活动类型 cell is empty, tags them and reprices them, so rows
' claimed earlier are closed to later matchers. Check_MjHD separately picks one MJJE promotion and
' returns a deduction without touching the grid. The sort functions renumber 参加顺序, the order used
' by every Read_ALL and by CheckHD_ZB, and most functions share the module field Strsql, while
' Option Compare Text makes the = and <> string comparisons here case-insensitive.
Option Compare Text

Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyInData

Namespace MyHD
Module Mdl_零售活动
    ''' <summary>
    ''' Shared query buffer written by most functions in this module; a function that calls another
    ''' one here (for example Check_MjHD calling HD_MJJE_Read_ALL) gets it overwritten, so each
    ''' caller builds and runs its full query before making such a call and does not read it back
    ''' afterwards.
    ''' </summary>
    Dim Strsql As String

    ''' <summary>
    ''' Clears the combo box and adds the 活动名称 of every promotion of every type, in whatever order
    ''' the database returns since there is no ORDER BY. Any exception is swallowed, leaving the
    ''' names added so far.
    ''' </summary>
    Public Sub Fill_All_HDname(ByRef cmb As ComboBox)
        Dim rs As OleDb.OleDbDataReader = Nothing

        cmb.Items.Clear()
        Strsql = "select 活动名称 from 零售活动   "

        Try

            CNmain.RunSql(Strsql, rs)
            ' Exit Sub inside the Try still runs the Finally block, so the reader is closed on the
            ' empty case too.
            If rs.HasRows = False Then Exit Sub
            Do While rs.Read
                cmb.Items.Add(rs("活动名称"))
            Loop

        Catch ex As Exception

        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If

        End Try


    End Sub

    ''' <summary>
    ''' Same pattern as Fill_All_HDname but adds each distinct 活动类型 once, so the combo box lists
    ''' only types that currently have at least one promotion.
    ''' </summary>
    Public Sub Fill_All_HDtype(ByRef cmb As ComboBox)
        Dim rs As OleDb.OleDbDataReader = Nothing

        cmb.Items.Clear()
        Strsql = "select distinct 活动类型 from 零售活动   "

        Try

            CNmain.RunSql(Strsql, rs)
            If rs.HasRows = False Then Exit Sub
            Do While rs.Read
                cmb.Items.Add(rs("活动类型"))
            Loop

        Catch ex As Exception

        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If

        End Try



    End Sub
    ''' <summary>
    ''' Returns every MJJE promotion, or only the one named mc, ordered by 参加顺序 then id; it returns
    ''' Nothing both when no row matches and when any exception occurs, so callers cannot tell the
    ''' two apart.
    ''' </summary>
    Public Function HD_MJJE_Read_ALL(ByVal mc As String) As _HD_MJJE()
        Dim Ret() As _HD_MJJE = Nothing
        Dim n As Integer = -1

        Dim rs As OleDb.OleDbDataReader = Nothing

        Strsql = "select * from 零售活动 where 活动类型='" & LSHD.MJJE & "' "
        ' An empty mc means no name filter; the name goes through Sql_Str so a quote in it cannot
        ' end the literal early.
        If mc <> "" Then
            Strsql = Strsql & " and 活动名称='" & Sql_Str(mc) & "'"
        End If
        Strsql = Strsql & " order by 参加顺序,id"
        Try

            CNmain.RunSql(Strsql, rs)
            If rs.HasRows = False Then
                Return Nothing
            End If

            Do While rs.Read

                n += 1
                ' The array grows by one element per row read, so its length always equals the
                ' number of rows returned.
                ReDim Preserve Ret(n)
                Ret(n).mc = rs("活动名称")
                Ret(n).bz = rs("活动详情")
                Ret(n).StartTime = rs("起始时间")
                Ret(n).EndTime = rs("终止时间")
                Ret(n).HdStoreName = rs("活动范围")
                Ret(n).HDYQ = rs("活动要求")

                Ret(n).SaleJe = rs("满足金额")
                Ret(n).DecJe = rs("活动金额")
                Ret(n).Salesplb = OC_DbFiledVal_Ret_StrVal(rs("商品类别"))
                ' 满足数量 and 活动折扣 are reused as 0/1 flags for this type: zero gives False and any
                ' other value gives True, matching the 1/0 that HD_mjje_Add writes into the same
                ' columns.
                Ret(n).Bs_Flag = IIf(rs("满足数量") = 0, False, True)
                Ret(n).OnlyHY_Flag = IIf(rs("活动折扣") = 0, False, True)


            Loop


            Return Ret

        Catch ex As Exception
            Return Nothing
        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If

        End Try


    End Function
    ''' <summary>
    ''' Flattens an MJJE promotion into the shared row layout: SaleJe lands in 满足金额, DecJe in 活动金额,
    ''' Bs_Flag as 1/0 in 满足数量, OnlyHY_Flag as 1/0 in 活动折扣 and Salesplb in 商品类别. The detail
    ''' structure is never assigned, so its arrays stay Nothing and HD_add writes only the header
    ''' row.
    ''' </summary>
    Public Function HD_mjje_Add(ByVal HD_mjje As _HD_MJJE) As Boolean
        Dim t_LS_HD As _LS_HD_Table
        Dim t_LS_HD_KBXS As _LS_HD_KBXS_Table
        Try
            t_LS_HD.HDType = LSHD.MJJE
            t_LS_HD.mc = HD_mjje.mc
            t_LS_HD.bz = HD_mjje.bz
            t_LS_HD.StartTime = HD_mjje.StartTime
            t_LS_HD.EndTime = HD_mjje.EndTime
            t_LS_HD.HdStoreName = HD_mjje.HdStoreName
            t_LS_HD.HDYQ = HD_mjje.HDYQ

            t_LS_HD.SaleJe = HD_mjje.SaleJe
            t_LS_HD.Salespbh = ""
            t_LS_HD.Salespys = ""
            t_LS_HD.Salespcm = ""
            ' IIf yields an Object holding 1 or 0, converted to Decimal on assignment;
            ' HD_MJJE_Read_ALL turns it back into Bs_Flag.
            t_LS_HD.Salespsl = IIf(HD_mjje.Bs_Flag, 1, 0)

            t_LS_HD.HdJe = HD_mjje.DecJe
            t_LS_HD.Hdzk = IIf(HD_mjje.OnlyHY_Flag, 1, 0)
            t_LS_HD.HDspbh = ""
            t_LS_HD.HDspys = ""
            t_LS_HD.HDspcm = ""
            t_LS_HD.HDspsl = 0
            t_LS_HD.Splb = HD_mjje.Salesplb
            ' HD_add trims the name, rejects empty or already used names with its own message and
            ' returns False, so this Catch only sees failures while copying fields.
            Return HD_add(t_LS_HD, t_LS_HD_KBXS)
        Catch ex As Exception
            MessageBox.Show("增加活动失败！" + vbCrLf + ex.Message)
            Return False
        Finally

        End Try


    End Function
    ''' <summary>
    ''' Same query shape as HD_MJJE_Read_ALL for MJZK rows; only 满足金额 and 活动折扣 carry type-specific
    ''' data, and Nothing is returned for no rows or any error.
    ''' </summary>
    Public Function HD_MJZK_Read_ALL(ByVal mc As String) As _HD_MJZK()
        Dim Ret() As _HD_MJZK = Nothing
        Dim n As Integer = -1

        Dim rs As OleDb.OleDbDataReader = Nothing

        Strsql = "select * from 零售活动 where 活动类型='" & LSHD.MJZK & "' "
        If mc <> "" Then
            Strsql = Strsql & " and 活动名称='" & Sql_Str(mc) & "'"
        End If
        Strsql = Strsql & " order by 参加顺序,id"
        Try

            CNmain.RunSql(Strsql, rs)
            If rs.HasRows = False Then
                Return Nothing
            End If

            Do While rs.Read

                n += 1
                ReDim Preserve Ret(n)
                Ret(n).mc = rs("活动名称")
                Ret(n).bz = rs("活动详情")
                Ret(n).StartTime = rs("起始时间")
                Ret(n).EndTime = rs("终止时间")
                Ret(n).HdStoreName = rs("活动范围")
                Ret(n).HDYQ = rs("活动要求")

                Ret(n).SaleJe = rs("满足金额")
                Ret(n).HDZK = rs("活动折扣")
            Loop


            Return Ret

        Catch ex As Exception
            Return Nothing
        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If

        End Try

    End Function
    ''' <summary>
    ''' Writes an MJZK promotion with its threshold in 满足金额 and its discount in 活动折扣; all item
    ''' columns are blank or zero and no detail rows are written.
    ''' </summary>
    Public Function HD_MJZK_Add(ByVal HD_MJZK As _HD_MJZK) As Boolean
        Dim t_LS_HD As _LS_HD_Table
        Dim t_LS_HD_KBXS As _LS_HD_KBXS_Table
        Try
            t_LS_HD.HDType = LSHD.MJZK
            t_LS_HD.mc = HD_MJZK.mc
            t_LS_HD.bz = HD_MJZK.bz
            t_LS_HD.StartTime = HD_MJZK.StartTime
            t_LS_HD.EndTime = HD_MJZK.EndTime
            t_LS_HD.HdStoreName = HD_MJZK.HdStoreName
            t_LS_HD.HDYQ = HD_MJZK.HDYQ

            t_LS_HD.SaleJe = HD_MJZK.SaleJe
            t_LS_HD.Salespbh = ""
            t_LS_HD.Salespys = ""
            t_LS_HD.Salespcm = ""
            t_LS_HD.Salespsl = 0

            t_LS_HD.HdJe = 0
            t_LS_HD.Hdzk = HD_MJZK.HDZK
            t_LS_HD.HDspbh = ""
            t_LS_HD.HDspys = ""
            t_LS_HD.HDspcm = ""
            t_LS_HD.HDspsl = 0
            t_LS_HD.Splb = ""
            Return HD_add(t_LS_HD, t_LS_HD_KBXS)
        Catch ex As Exception
            MessageBox.Show("增加活动失败！" + vbCrLf + ex.Message)
            Return False
        Finally

        End Try

    End Function
    ''' <summary>
    ''' Reads GSPZSP promotions, each naming one qualifying item (满足商品编号/颜色/尺码 with quantity 满足数量)
    ''' and one item granted for it (活动商品编号/颜色/尺码 with quantity 活动数量); Nothing on no rows or error.
    ''' </summary>
    Public Function HD_GSPZSP_Read_ALL(ByVal mc As String) As _HD_GSPZSP()
        Dim Ret() As _HD_GSPZSP = Nothing
        Dim n As Integer = -1
        Dim rs As OleDb.OleDbDataReader = Nothing

        Strsql = "select * from 零售活动 where 活动类型='" & LSHD.GSPZSP & "' "
        If mc <> "" Then
            Strsql = Strsql & " and 活动名称='" & Sql_Str(mc) & "'"
        End If
        Strsql = Strsql & " order by 参加顺序,id"
        Try

            CNmain.RunSql(Strsql, rs)
            If rs.HasRows = False Then
                Return Nothing
            End If

            Do While rs.Read

                n += 1
                ReDim Preserve Ret(n)
                Ret(n).mc = rs("活动名称")
                Ret(n).bz = rs("活动详情")
                Ret(n).StartTime = rs("起始时间")
                Ret(n).EndTime = rs("终止时间")
                Ret(n).HdStoreName = rs("活动范围")
                Ret(n).HDYQ = rs("活动要求")

                Ret(n).SaleSPbh = rs("满足商品编号")
                Ret(n).SaleSPYs = rs("满足颜色")
                Ret(n).SaleSPCm = rs("满足尺码")
                Ret(n).SaleSPsl = rs("满足数量")

                Ret(n).HDspbh = rs("活动商品编号")
                Ret(n).HDspYs = rs("活动颜色")
                Ret(n).HDspCm = rs("活动尺码")
                Ret(n).HDspsl = rs("活动数量")
            Loop


            Return Ret

        Catch ex As Exception
            Return Nothing
        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If

        End Try

    End Function
    ''' <summary>
    ''' Stores both the qualifying item and the granted item in the header row itself; 满足金额, 活动金额
    ''' and 活动折扣 are zero and no detail rows are written.
    ''' </summary>
    Public Function HD_GSPZSP_Add(ByVal HD_GSPZSP As _HD_GSPZSP) As Boolean
        Dim t_LS_HD As _LS_HD_Table
        Dim t_LS_HD_KBXS As _LS_HD_KBXS_Table
        Try
            t_LS_HD.HDType = LSHD.GSPZSP
            t_LS_HD.mc = HD_GSPZSP.mc
            t_LS_HD.bz = HD_GSPZSP.bz
            t_LS_HD.StartTime = HD_GSPZSP.StartTime
            t_LS_HD.EndTime = HD_GSPZSP.EndTime
            t_LS_HD.HdStoreName = HD_GSPZSP.HdStoreName
            t_LS_HD.HDYQ = HD_GSPZSP.HDYQ

            t_LS_HD.SaleJe = 0
            t_LS_HD.Salespbh = HD_GSPZSP.SaleSPbh
            t_LS_HD.Salespys = HD_GSPZSP.SaleSPYs
            t_LS_HD.Salespcm = HD_GSPZSP.SaleSPCm
            t_LS_HD.Salespsl = HD_GSPZSP.SaleSPsl

            t_LS_HD.HdJe = 0
            t_LS_HD.Hdzk = 0
            t_LS_HD.HDspbh = HD_GSPZSP.HDspbh
            t_LS_HD.HDspys = HD_GSPZSP.HDspYs
            t_LS_HD.HDspcm = HD_GSPZSP.HDspCm
            t_LS_HD.HDspsl = HD_GSPZSP.HDspsl
            t_LS_HD.Splb = ""
            Return HD_add(t_LS_HD, t_LS_HD_KBXS)
        Catch ex As Exception
            MessageBox.Show("增加活动失败！" + vbCrLf + ex.Message)
            Return False
        Finally

        End Try


    End Function

    ''' <summary>
    ''' Finds the first MJJE promotion the current sale qualifies for and returns True with its name
    ''' and deduction in the ByRef arguments. Candidates come ordered by 活动金额 descending, then 满足数量
    ''' descending, so the one with the largest configured deduction is tried first. Both outputs
    ''' are reset to "" and 0 before any check, so every False path leaves them empty; the grid is
    ''' never changed here.
    ''' </summary>
    Public Function Check_MjHD(ByRef Fqt As frmqt, ByRef ret_hdmc As String, ByRef ret_decje As Decimal) As Boolean
        Dim rs As OleDb.OleDbDataReader = Nothing

        Check_MjHD = False
        Try
            ret_hdmc = ""
            ret_decje = 0

            ' When Fqt.TH_Flag is set no deduction is offered at all.
            If Fqt.TH_Flag = True Then
                Return False
            End If

            Dim fanxiao = False
            Dim Allow_one_way_only = False

            Strsql = "select * from 零售活动 where 活动类型='" & LSHD.MJJE & "'  "
            ' A plain substring test on 活动范围 narrows the rows in SQL; unlike
            ' Check_HD_HdType_Hdyq_Time_StoreName_Allow_Flag it does not require the colon
            ' delimiters around the store name.
            Strsql = Strsql & " and (活动范围 like '%所有门店%' or 活动范围 like '%" & OC_Curr_StoreName & "%')"
            Strsql = Strsql & " order by 活动金额 desc,满足数量 desc"


            CNmain.RunSql(Strsql, rs)
            If rs.HasRows = False Then
                Return False
            End If

            Dim tmp_HD_mjje() As _HD_MJJE
            Do While rs.Read
                ' Promotions whose start is still in the future or whose end has passed are
                ' skipped, compared against the local clock.
                If CDate(rs("起始时间")) > Now() Or CDate(rs("终止时间")) < Now() Then
                    Continue Do
                End If
                tmp_HD_mjje = Nothing
                ' Re-reads the full record by name to get the parsed flags and category list;
                ' element 0 is used because HD_add keeps names unique across the table, so one row
                ' is expected.
                tmp_HD_mjje = HD_MJJE_Read_ALL(rs("活动名称"))
                ' A promotion with OnlyHY_Flag set is skipped while Fqt.lbhykh shows no text.
                If tmp_HD_mjje(0).OnlyHY_Flag = True And Fqt.lbhykh.Text = "" Then '限制会员卡
                    Continue Do
                End If

                ' Only grid amounts whose 类别 passes Check_Splb against this promotion's category
                ' list count towards the threshold.
                Dim je = Get_Qt_Dgv_Allow_Mj_je(Fqt, tmp_HD_mjje(0).Salesplb)
                If je < tmp_HD_mjje(0).SaleJe Then

                    Continue Do
                End If

                ret_hdmc = tmp_HD_mjje(0).mc

                ' Without Bs_Flag the deduction is the flat DecJe; with it, DecJe is multiplied by
                ' how many whole thresholds fit. Example: je 350, SaleJe 100, DecJe 20 gives bs =
                ' Int(3.5) = 3 and a deduction of 60, against 20 without the flag. A SaleJe of 0
                ' with Bs_Flag set divides by zero, which the Catch turns into False.
                If tmp_HD_mjje(0).Bs_Flag = False Then
                    ret_decje = tmp_HD_mjje(0).DecJe
                Else
                    Dim bs As Integer

                    bs = Int(je / tmp_HD_mjje(0).SaleJe)
                    ret_decje = tmp_HD_mjje(0).DecJe * bs
                End If

                ' The first qualifying promotion wins; later rows are not examined, and the
                ' Finally still closes the reader.
                Return True

            Loop

            Return False
        Catch ex As Exception
            Return False
        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If

        End Try

    End Function

    ''' <summary>
    ''' Sums the 金额 cells of grid rows whose 类别 matches the category list, including rows already
    ''' tagged by another promotion. On any exception it shows a message and returns 0, which keeps
    ''' any positive threshold in Check_MjHD from being met.
    ''' </summary>
    Public Function Get_Qt_Dgv_Allow_Mj_je(ByRef Fqt As frmqt, ByVal Hdsplb As String) As Decimal
        Try
            Dim je As Decimal = 0

            For Each row As DataGridViewRow In Fqt.DGV.Rows
                Dim Splb As String = row.Cells("类别").Value.ToString
                Dim f = Check_Splb(Hdsplb, Splb)
                If f = True Then
                    je += row.Cells("金额").Value
                End If


            Next
            Return je

        Catch ex As Exception
            MessageBox.Show("检查可以适用于满减的结算金额失败！" + vbCrLf + ex.Message)
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Counts matching grid rows with a positive 金额, not quantities: a row of 数量 5 counts once, and
    ''' rows with zero or negative 金额 are left out. The Decimal counter is converted to Integer on
    ''' return.
    ''' </summary>
    Public Function Get_Qt_Dgv_Allow_Mj_spzl(ByRef Fqt As frmqt, ByVal Hdsplb As String) As Integer
        Try
            Dim zl As Decimal = 0

            For Each row As DataGridViewRow In Fqt.DGV.Rows
                Dim Splb As String = row.Cells("类别").Value.ToString
                If Check_Splb(Hdsplb, Splb) = True Then

                    If row.Cells("金额").Value > 0 Then
                        zl += 1
                    End If
                End If


            Next
            Return zl

        Catch ex As Exception
            MessageBox.Show("检查可以适用于满减的商品表格行数失败！" + vbCrLf + ex.Message)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' With an empty HDBH it applies the automatic promotion types to the grid; with a name it
    ''' applies that GDZHXS promotion through Fqt_HD_GDZHXS and returns its result.
    ''' </summary>
    Public Function Check_HD(ByRef Fqt As frmqt, ByVal HDBH As String) As Boolean
        Check_HD = False
        Select Case HDBH
            Case ""
                Dim rs As OleDb.OleDbDataReader = Nothing
                Try


                    ' Probes whether the table holds any promotion at all; with no rows the
                    ' function ends with False before any matcher runs.
                    Strsql = "select 活动类型 from 零售活动 "


                    CNmain.RunSql(Strsql, rs)
                    ' Exit Function inside the Try still runs the Finally, so the probe reader is
                    ' closed before leaving.
                    If rs.HasRows = False Then Exit Function

                Catch ex As Exception

                Finally
                    If Not IsNothing(rs) Then
                        rs.Close()
                    End If

                End Try

                ' Each pass tries DPZK, KBXS, GSPZSP and RXSPZH in that order; whenever one of
                ' them applies something, Continue Do restarts from DPZK so earlier types see the
                ' changed grid first. The loop ends only after a full pass in which all four
                ' return False, and the result is then True.
                Do
                    Check_HD = CheckHD_ZB(Fqt, LSHD.DPZK)
                    If Check_HD = True Then Continue Do
                    Check_HD = CheckHD_ZB(Fqt, LSHD.KBXS)
                    If Check_HD = True Then Continue Do
                    Check_HD = CheckHD_ZB(Fqt, LSHD.GSPZSP)
                    If Check_HD = True Then Continue Do
                    Check_HD = CheckHD_ZB(Fqt, LSHD.RXSPZH)
                    If Check_HD = True Then Continue Do
                    Check_HD = True
                    Exit Do
                Loop


            Case Else
                Check_HD = Fqt_HD_GDZHXS(Fqt, HDBH)
        End Select


    End Function

    ''' <summary>
    ''' Applies every active promotion of one type for this store in 参加顺序, id order and returns True
    ''' if any of them changed the grid. Two flags are taken once from the grid before the loop:
    ''' allow_flag when any row already carries a promotion, use_for_single when a row carries this
    ''' same type. Rows tagged by promotions applied during this call do not update them.
    ''' </summary>
    Private Function CheckHD_ZB(ByRef Fqt As frmqt, ByVal HdType As String) As Boolean

        Dim rs As OleDb.OleDbDataReader = Nothing

        CheckHD_ZB = False
        Try

            Dim allow_flag As Boolean = False


            Dim use_for_single As Boolean = False

            Strsql = "select * from 零售活动 where 活动类型='" & HdType & "'  "
            Strsql = Strsql & " and (活动范围 like '%所有门店%' or 活动范围 like '%" & OC_Curr_StoreName & "%')"
            Strsql = Strsql & " order by 参加顺序,id"


            CNmain.RunSql(Strsql, rs)
            If rs.HasRows = False Then
                Return False
            End If

            ' The scan stops at the first row of this same type; allow_flag is already True by
            ' then, so both flags are settled.
            For dg = 0 To Fqt.DGV.Rows.Count - 1
                If Fqt.DGV.Rows(dg).Cells("活动类型").Value.ToString <> "" Then
                    allow_flag = True
                    If Fqt.DGV.Rows(dg).Cells("活动类型").Value.ToString = HdType Then
                        use_for_single = True
                        Exit For
                    End If
                End If
            Next

            Do While rs.Read
                '------ 同时参加活动要求block---检查
                Select Case rs("活动要求")
                    ' Values 1 and 2 are _HD_Yq.NoSampTypeHd and _HD_Yq.NoAllHd: 1 skips the
                    ' promotion when this type is already in the grid, 2 skips it when any
                    ' promotion is.
                    Case 1
                        If use_for_single = True Then Continue Do
                    Case 2
                        If allow_flag = True Then Continue Do
                End Select
                ' Out-of-window promotions are skipped here after the 活动要求 test, against the local
                ' clock.
                If CDate(rs("起始时间")) > Now() Or CDate(rs("终止时间")) < Now() Then
                    Continue Do
                End If

                Dim HD_KBXS() As _HD_KBXS = Nothing
                Dim HD_DPZK() As _HD_DPZK = Nothing
                Dim HD_GSPZSP() As _HD_GSPZSP = Nothing
                Dim HD_RXSPZH() As _HD_RXSPZH = Nothing

                ' Each promotion is re-read by name into its typed structure and handed to the
                ' matcher for that type; a True from any of them makes the whole call True, and
                ' later promotions still run against the rows left unclaimed.
                Select Case HdType
                    Case LSHD.KBXS
                        HD_KBXS = HD_KBXS_Read_ALL(rs("活动名称"))
                        If CheckHD_KBXS(Fqt, HD_KBXS(0)) = True Then CheckHD_ZB = True
                    Case LSHD.DPZK
                        HD_DPZK = HD_DPZK_Read_ALL(rs("活动名称"))
                        If CheckHD_DPZK(Fqt, HD_DPZK(0)) = True Then CheckHD_ZB = True
                    Case LSHD.GSPZSP
                        HD_GSPZSP = HD_GSPZSP_Read_ALL(rs("活动名称"))
                        If CheckHD_GspZsp(Fqt, HD_GSPZSP(0)) = True Then CheckHD_ZB = True
                    Case LSHD.RXSPZH
                        HD_RXSPZH = HD_RXSPZH_Read_ALL(rs("活动名称"))
                        If CheckHD_RXSPZH(Fqt, HD_RXSPZH(0)) = True Then CheckHD_ZB = True

                End Select


            Loop


        Catch ex As Exception
            Return False

        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If

        End Try

    End Function
    ''' <summary>
    ''' Applies a bundle only when every bundle line can be filled from unclaimed grid rows with the
    ''' same 商品编号, 颜色 and 尺码. The first phase only records which rows supply how much into
    ''' dgvspinfo, one entry per line; if any line stays short it returns False with the grid
    ''' unchanged. The second phase splits rows that supply more than needed, tags each used row and
    ''' sets its price from the line. A promotion without detail lines has HDspbh Nothing, so the
    ''' first GetUpperBound throws and the Catch reports failure.
    ''' </summary>
    Private Function CheckHD_KBXS(ByRef Fqt As frmqt, ByVal HD_KBXS As _HD_KBXS) As Boolean
        Try
            Dim ret_flag As Boolean = False

            Dim Hdtype As String = LSHD.KBXS
            Dim dgvspinfo(HD_KBXS.HDspbh.GetUpperBound(0)) As _DGVSPinfo

            For d = 0 To HD_KBXS.HDspbh.GetUpperBound(0)
                dgvspinfo(d).HjSL = 0
            Next
            Dim Addok As Boolean = True
            For Hdi = 0 To HD_KBXS.HDspbh.GetUpperBound(0)
                For dg = 0 To Fqt.DGV.Rows.Count - 1


                    Dim dgv_spbh As String = Fqt.DGV.Rows(dg).Cells("商品编号").Value.ToString
                    Dim dgv_ys As String = Fqt.DGV.Rows(dg).Cells("颜色").Value.ToString
                    Dim dgv_cm As String = Fqt.DGV.Rows(dg).Cells("尺码").Value.ToString
                    Dim dgv_sl As Decimal = Fqt.DGV.Rows(dg).Cells("数量").Value.ToString
                    If Fqt.DGV.Rows(dg).Cells("活动类型").Value.ToString <> "" Then
                        Continue For
                    End If

                    ' Once a line is filled the jump to next_Hdij leaves the row scan and moves to
                    ' the next line.
                    If HD_KBXS.HDspsl(Hdi) - dgvspinfo(Hdi).HjSL = 0 Then
                        GoTo next_Hdij
                    End If
                    ' Example: a line needs 3 of one item and the grid holds it in row 0 with 数量 2
                    ' and row 4 with 数量 5. Row 0 is taken whole (HjSL 2, UseSL 2); row 4 has 5 but
                    ' only 1 is missing, so UseSL is 1 and HjSL reaches 3.
                    If dgv_spbh = HD_KBXS.HDspbh(Hdi) And dgv_ys = HD_KBXS.HDspys(Hdi) And dgv_cm = HD_KBXS.HDspcm(Hdi) And HD_KBXS.HDspsl(Hdi) - dgvspinfo(Hdi).HjSL > 0 Then
                        Dim dgv_num As Integer = 0
                        ' The next free slot is 0 while nothing has been counted yet, otherwise
                        ' one past the last recorded row; a matching row with 数量 0 leaves HjSL at
                        ' 0, so the next match reuses slot 0.
                        If dgvspinfo(Hdi).HjSL = 0 Then
                            dgv_num = 0
                        Else
                            dgv_num = dgvspinfo(Hdi).DGVRowNum.GetUpperBound(0) + 1
                        End If

                        ReDim Preserve dgvspinfo(Hdi).UseSL(dgv_num)
                        ReDim Preserve dgvspinfo(Hdi).DGVRowNum(dgv_num)
                        '---------------------------
                        Dim hd_cha_sl As Decimal = HD_KBXS.HDspsl(Hdi) - dgvspinfo(Hdi).HjSL
                        If hd_cha_sl >= dgv_sl Then
                            dgvspinfo(Hdi).HjSL += dgv_sl
                            dgvspinfo(Hdi).DGVRowNum(dgv_num) = dg
                            dgvspinfo(Hdi).UseSL(dgv_num) = dgv_sl
                        Else
                            dgvspinfo(Hdi).HjSL += hd_cha_sl
                            dgvspinfo(Hdi).DGVRowNum(dgv_num) = dg
                            dgvspinfo(Hdi).UseSL(dgv_num) = hd_cha_sl

                        End If
                        ' Continue For moves to the next grid row for the same line; the recorded
                        ' row is not yet tagged, so only the quantity test stops it being counted
                        ' beyond the line's need.
                        Continue For

                    End If
                Next
next_Hdij:
            Next


            ' All-or-nothing test: every line must have been filled to exactly its quantity before
            ' any row is touched.
            For i = 0 To HD_KBXS.HDspbh.GetUpperBound(0)
                If dgvspinfo(i).HjSL <> HD_KBXS.HDspsl(i) Then Return False
            Next

            For i = 0 To dgvspinfo.GetUpperBound(0)

                For sl_i = 0 To dgvspinfo(i).DGVRowNum.GetUpperBound(0)

                    Dim dg_row = dgvspinfo(i).DGVRowNum(sl_i)

                    Dim dgv_sl As Decimal = Fqt.DGV.Rows(dg_row).Cells("数量").Value

                    Dim hd_use_sl = dgvspinfo(i).UseSL(sl_i)
                    ' A row supplying less than it holds is first split at the used quantity
                    ' through Fqt.DGV_Row_SPLIT; if that fails the function returns False, and
                    ' rows already tagged earlier in this loop keep their changes.
                    If hd_use_sl < dgv_sl Then

                        If Fqt.DGV_Row_SPLIT(dg_row, hd_use_sl) = False Then Return False
                    End If
                    Fqt.DGV.Rows(dg_row).Cells("活动类型").Value = Hdtype
                    Fqt.DGV.Rows(dg_row).Cells("活动名称").Value = HD_KBXS.mc
                    ' Price and discount come from the bundle line i only when those arrays exist;
                    ' HD_KBXS_Read_ALL fills both whenever detail rows exist.
                    If IsNothing(HD_KBXS.HDspdj) = False Then
                        Fqt.DGV.Rows(dg_row).Cells("单价").Value = HD_KBXS.HDspdj(i)
                    End If
                    If IsNothing(HD_KBXS.HDspzk) = False Then
                        Fqt.DGV.Rows(dg_row).Cells("折扣").Value = HD_KBXS.HDspzk(i)
                    End If

                    ' The amount is rebuilt as 数量 × 单价 × 折扣, for example 2 × 50 × 0.8 = 80, and
                    ' then passed with the quantity to Fqt.JE_Row_Chg with mode 3.
                    Fqt.DGV.Rows(dg_row).Cells("金额").Value = Fqt.DGV.Rows(dg_row).Cells("数量").Value * Fqt.DGV.Rows(dg_row).Cells("单价").Value * Fqt.DGV.Rows(dg_row).Cells("折扣").Value
                    Fqt.JE_Row_Chg(3, Fqt.DGV.Rows(dg_row), Fqt.DGV.Rows(dg_row).Cells("数量").Value, Fqt.DGV.Rows(dg_row).Cells("金额").Value)
                    ret_flag = True

                Next


            Next
            Return ret_flag
        Catch ex As Exception
            MessageBox.Show("参加活动:" & HD_KBXS.mc & " 失败！" + vbCrLf + ex.Message)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Runs the shared time, store and 活动要求 checks for a GDZHXS promotion, optionally showing the
    ''' reason it fails.
    ''' </summary>
    Private Function Check_HD_GDZHXS_Allow_Flag(ByRef Fqt As frmqt, ByVal GDZHXS As _HD_GDZHXS, ByVal Prompt_flag As Boolean) As Boolean
        If Check_HD_HdType_Hdyq_Time_StoreName_Allow_Flag(Fqt, LSHD.GDZHXS, GDZHXS.HDYQ, GDZHXS.StartTime, GDZHXS.EndTime, GDZHXS.HdStoreName, Prompt_flag) = False Then
            Return False
        Else
            Return True
        End If

    End Function
    ''' <summary>
    ''' Checks, in this order, that now lies inside StartTime..EndTime, that the current store is in
    ''' the promotion's range, and that the grid meets hdyq; the first failing check returns False
    ''' and shows its message only when Prompt_flag is True.
    ''' </summary>
    Private Function Check_HD_HdType_Hdyq_Time_StoreName_Allow_Flag(ByRef Fqt As frmqt, ByVal HdType As String, ByVal hdyq As Long, ByVal StartTime As Date, ByVal EndTime As Date, ByVal HDStoreName As String, ByVal Prompt_flag As Boolean) As Boolean

        Dim SameHdTypeSumJe As Decimal = 0
        '--------------------时间限制--------------------

        If DateDiff(DateInterval.Second, Now(), StartTime) > 0 Then
            If Prompt_flag = True Then
                MessageBox.Show("活动时间还没有开始，不能参加！")
            End If
            Return False
        End If
        If DateDiff(DateInterval.Second, Now(), EndTime) < 0 Then
            If Prompt_flag = True Then
                MessageBox.Show("活动时间已过，不能参加！")
            End If
            Return False
        End If
        '--------------------时间限制--------------------

        '--------------------门店限制--------------------

        If HDStoreName.IndexOf(":所有门店:") < 0 Then
            If HDStoreName.IndexOf(":" & OC_Curr_StoreName & ":") < 0 Then
                If Prompt_flag = True Then
                    MessageBox.Show("当前门店【" & OC_Curr_StoreName & "】，不参加此项活动！")
                End If
                Return False
            End If
        End If
        '--------------------门店限制--------------------

        '--------------------活动要求限制--------------------

        Select Case hdyq
            Case _HD_Yq.NoYq

            ' NoSampTypeHd refuses when any grid row already carries this type; NoAllHd refuses
            ' when any row carries any type; NoYq and any other value pass.
            Case _HD_Yq.NoSampTypeHd
                For Each row As DataGridViewRow In Fqt.DGV.Rows
                    If row.Cells("活动类型").Value = HdType Then
                        If Prompt_flag = True Then
                            MessageBox.Show("当前活动不可以和同类型的活动同时参加！")
                        End If
                        Return False

                    End If
                Next


            Case _HD_Yq.NoAllHd
                For Each row As DataGridViewRow In Fqt.DGV.Rows
                    If row.Cells("活动类型").Value <> "" Then
                        If Prompt_flag = True Then
                            MessageBox.Show("当前不可以和任何活动同时参加！")
                        End If
                        Return False

                    End If
                Next

        End Select
        Return True
        '--------------------活动要求限制--------------------

    End Function
    ''' <summary>
    ''' Applies the GDZHXS promotion named HDBH: it reads it, requires at least one detail line,
    ''' runs the allow checks with prompts, copies each line into the IN_* arrays and returns
    ''' whatever Fqt.HD_Add_SP, called without arguments, returns.
    ''' </summary>
    Private Function Fqt_HD_GDZHXS(ByRef Fqt As frmqt, ByVal HDBH As String) As Boolean
        If HDBH = "" Then
            Return False
        End If
        Dim tmp_hd(0) As _HD_GDZHXS

        tmp_hd = HD_GDZHXS_Read_ALL(HDBH)
        If tmp_hd Is Nothing OrElse tmp_hd(0).HDspbh Is Nothing Then
            Return False
        End If
        If Check_HD_GDZHXS_Allow_Flag(Fqt, tmp_hd(0), True) = False Then
            Return False
        End If

        ' IN_Rec_num receives the upper bound, one less than the line count: three lines give 2.
        IN_Rec_num = tmp_hd(0).HDspbh.GetUpperBound(0)
        ReDim IN_spbh(tmp_hd(0).HDspbh.GetUpperBound(0))
        ReDim IN_ys(tmp_hd(0).HDspbh.GetUpperBound(0))
        ReDim IN_cm(tmp_hd(0).HDspbh.GetUpperBound(0))
        ReDim IN_SL(tmp_hd(0).HDspbh.GetUpperBound(0))
        ReDim IN_DJ(tmp_hd(0).HDspbh.GetUpperBound(0))
        ReDim IN_ZK(tmp_hd(0).HDspbh.GetUpperBound(0))
        ReDim IN_HDname(tmp_hd(0).HDspbh.GetUpperBound(0))
        ReDim IN_HDtype(tmp_hd(0).HDspbh.GetUpperBound(0))

        For i = 0 To tmp_hd(0).HDspbh.GetUpperBound(0)
            IN_spbh(i) = tmp_hd(0).HDspbh(i)
            IN_ys(i) = tmp_hd(0).HDspys(i)
            IN_cm(i) = tmp_hd(0).HDspcm(i)
            IN_SL(i) = tmp_hd(0).HDspsl(i)
            ' Each line carries its own quantity, discount and unit price; the tag pair written
            ' alongside is the promotion's BH and the GDZHXS type.
            IN_ZK(i) = tmp_hd(0).HDspzk(i)
            IN_DJ(i) = tmp_hd(0).HDspdj(i)
            IN_HDname(i) = tmp_hd(0).BH
            IN_HDtype(i) = LSHD.GDZHXS
        Next
        Return Fqt.HD_Add_SP()

    End Function

    ''' <summary>
    ''' Applies a mix-and-match promotion: any unclaimed rows whose item is in the list add up their
    ''' quantities, and the largest whole multiple of HDsl is tagged. Example: HDsl 3 and matching
    ''' rows of 2, 2 and 1 give hj_sl 5 and hj_use_sl = Int(5/3) × 3 = 3; the first row is used
    ''' whole (2 left... 1 left), the second is split at 1, and the third is never reached.
    ''' </summary>
    Private Function CheckHD_RXSPZH(ByRef Fqt As frmqt, ByVal HD_RXSPZH As _HD_RXSPZH) As Boolean
        Try
            Dim ret_flag As Boolean = False


            Dim Hdtype As String = LSHD.RXSPZH


            Dim hj_sl As Decimal = 0
            Dim dgv_row_num() As Integer = Nothing

            Dim n As Integer = -1
            For Hdi = 0 To HD_RXSPZH.HDspbh.GetUpperBound(0)
                For dg = 0 To Fqt.DGV.Rows.Count - 1

                    Dim dgv_spbh As String = Fqt.DGV.Rows(dg).Cells("商品编号").Value.ToString
                    Dim dgv_ys As String = Fqt.DGV.Rows(dg).Cells("颜色").Value.ToString
                    Dim dgv_cm As String = Fqt.DGV.Rows(dg).Cells("尺码").Value.ToString
                    Dim dgv_sl As Decimal = Fqt.DGV.Rows(dg).Cells("数量").Value.ToString
                    If Fqt.DGV.Rows(dg).Cells("活动类型").Value.ToString <> "" Then
                        Continue For
                    End If

                    ' Rows are collected per list entry in list order, so grid rows for earlier
                    ' list entries are used up first.
                    If dgv_spbh = HD_RXSPZH.HDspbh(Hdi) And dgv_ys = HD_RXSPZH.HDspys(Hdi) And dgv_cm = HD_RXSPZH.HDspcm(Hdi) Then
                        n += 1
                        ReDim Preserve dgv_row_num(n)
                        dgv_row_num(n) = dg
                        hj_sl += dgv_sl
                    End If
                Next
            Next
            If n = -1 Then '没有参加的商品
                Return False

            End If

            ' Fewer matching units than HDsl means nothing is tagged; an HDsl of 0 passes this
            ' test and then divides by zero, which the Catch reports.
            If hj_sl < HD_RXSPZH.HDsl Then
                Return False
            End If
            Dim hj_use_sl As Decimal = 0
            hj_use_sl = Int(hj_sl / HD_RXSPZH.HDsl) * HD_RXSPZH.HDsl
            For Hdij = 0 To n
                Dim dg_row = dgv_row_num(Hdij)
                If hj_use_sl = 0 Then
                    GoTo up_done
                End If


                Dim dgv_spbh As String = Fqt.DGV.Rows(dg_row).Cells("商品编号").Value.ToString
                Dim dgv_ys As String = Fqt.DGV.Rows(dg_row).Cells("颜色").Value.ToString
                Dim dgv_cm As String = Fqt.DGV.Rows(dg_row).Cells("尺码").Value.ToString
                Dim dgv_sl As Decimal = Fqt.DGV.Rows(dg_row).Cells("数量").Value.ToString
                ' When fewer units remain than the row holds, the row is split at the remaining
                ' quantity before tagging.
                If hj_use_sl < dgv_sl Then
                    If Fqt.DGV_Row_SPLIT(dg_row, hj_use_sl) = False Then Return False
                End If
                Fqt.DGV.Rows(dg_row).Cells("活动类型").Value = Hdtype
                Fqt.DGV.Rows(dg_row).Cells("活动名称").Value = HD_RXSPZH.mc
                ' -1 in HDdj or HDZK means keep the row's existing 单价 or 折扣 and only recompute 金额.
                If HD_RXSPZH.HDdj <> -1 Then
                    Fqt.DGV.Rows(dg_row).Cells("单价").Value = HD_RXSPZH.HDdj
                End If
                If HD_RXSPZH.HDZK <> -1 Then
                    Fqt.DGV.Rows(dg_row).Cells("折扣").Value = HD_RXSPZH.HDZK
                End If

                Fqt.DGV.Rows(dg_row).Cells("金额").Value = Fqt.DGV.Rows(dg_row).Cells("数量").Value * Fqt.DGV.Rows(dg_row).Cells("单价").Value * Fqt.DGV.Rows(dg_row).Cells("折扣").Value
                Fqt.JE_Row_Chg(3, Fqt.DGV.Rows(dg_row), Fqt.DGV.Rows(dg_row).Cells("数量").Value, Fqt.DGV.Rows(dg_row).Cells("金额").Value)
                ' The remainder drops by the row's original quantity, capped at what was left, so
                ' after a split it becomes 0 and the next iteration jumps to up_done.
                hj_use_sl = hj_use_sl - Math.Min(hj_use_sl, dgv_sl)
                ret_flag = True
            Next

up_done:


            Return ret_flag
        Catch ex As Exception
            MessageBox.Show("参加活动:" & HD_RXSPZH.mc & " 失败！" + vbCrLf + ex.Message)
            Return False
        End Try


    End Function
    ''' <summary>
    ''' Reprices every unclaimed row matching a listed item with that item's 单价 and 折扣, with no
    ''' quantity threshold; returns True if at least one row changed. A row tagged for one list
    ''' entry is skipped by later entries.
    ''' </summary>
    Private Function CheckHD_DPZK(ByRef Fqt As frmqt, ByVal HD_DPZK As _HD_DPZK) As Boolean
        Try
            Dim Hdtype As String = LSHD.DPZK


            Dim ret_flag As Boolean = False

            For Hdi = 0 To HD_DPZK.HDspbh.GetUpperBound(0)
                For dg = 0 To Fqt.DGV.Rows.Count - 1
                    If Fqt.DGV.Rows(dg).Cells("活动类型").Value.ToString <> "" Then
                        Continue For
                    End If
                    Dim dgv_spbh As String = Fqt.DGV.Rows(dg).Cells("商品编号").Value.ToString
                    Dim dgv_ys As String = Fqt.DGV.Rows(dg).Cells("颜色").Value.ToString
                    Dim dgv_cm As String = Fqt.DGV.Rows(dg).Cells("尺码").Value.ToString

                    If HD_DPZK.HDspbh(Hdi) = dgv_spbh And HD_DPZK.HDspys(Hdi) = dgv_ys And HD_DPZK.HDspcm(Hdi) = dgv_cm Then
                        Fqt.DGV.Rows(dg).Cells("活动类型").Value = Hdtype
                        Fqt.DGV.Rows(dg).Cells("活动名称").Value = HD_DPZK.mc
                        Fqt.DGV.Rows(dg).Cells("单价").Value = HD_DPZK.HDspdj(Hdi)
                        Fqt.DGV.Rows(dg).Cells("折扣").Value = HD_DPZK.HDspzk(Hdi)

                        Fqt.DGV.Rows(dg).Cells("金额").Value = Fqt.DGV.Rows(dg).Cells("数量").Value * Fqt.DGV.Rows(dg).Cells("单价").Value * Fqt.DGV.Rows(dg).Cells("折扣").Value
                        Fqt.JE_Row_Chg(3, Fqt.DGV.Rows(dg), Fqt.DGV.Rows(dg).Cells("数量").Value, Fqt.DGV.Rows(dg).Cells("金额").Value)
                        ret_flag = True
                    End If

                Next
            Next
            Return ret_flag
        Catch ex As Exception
            MessageBox.Show("参加活动:" & HD_DPZK.mc & " 失败！" + vbCrLf + ex.Message)
            Return False
        End Try


    End Function
    ''' <summary>
    ''' Grants HDspsl of the gift item for every SaleSPsl of the qualifying item. The first pass
    ''' totals both items over unclaimed rows, the second tags qualifying rows without repricing and
    ''' tags gift rows with 折扣 0 so their 金额 becomes 0.
    ''' </summary>
    Private Function CheckHD_GspZsp(ByRef Fqt As frmqt, ByVal HD_GspZsp As _HD_GSPZSP) As Boolean
        Try
            Dim Hdtype As String = LSHD.GSPZSP


            Dim ret_flag As Boolean = False


            Dim hj_sl As Decimal = 0
            Dim hj_Hdsl As Decimal = 0
            Dim hj_use_sl As Decimal
            Dim hj_use_hdsl As Decimal
            For dg = 0 To Fqt.DGV.Rows.Count - 1
                If Fqt.DGV.Rows(dg).Cells("活动类型").Value.ToString <> "" Then
                    Continue For
                End If
                Dim dgv_spbh As String = Fqt.DGV.Rows(dg).Cells("商品编号").Value.ToString
                Dim dgv_ys As String = Fqt.DGV.Rows(dg).Cells("颜色").Value.ToString
                Dim dgv_cm As String = Fqt.DGV.Rows(dg).Cells("尺码").Value.ToString

                If HD_GspZsp.SaleSPbh = dgv_spbh And HD_GspZsp.SaleSPYs = dgv_ys And HD_GspZsp.SaleSPCm = dgv_cm Then
                    hj_sl += Fqt.DGV.Rows(dg).Cells("数量").Value
                End If

                If HD_GspZsp.HDspbh = dgv_spbh And HD_GspZsp.HDspYs = dgv_ys And HD_GspZsp.HDspCm = dgv_cm Then
                    hj_Hdsl += Fqt.DGV.Rows(dg).Cells("数量").Value
                End If


            Next
            ' Both the qualifying item and the gift item must already be in the grid; otherwise
            ' nothing changes.
            If hj_sl <= 0 Or hj_Hdsl <= 0 Then
                Return False
            End If

            Dim hj_Use_Multiplier As Decimal

            ' Whole multiples of the qualifying quantity; SaleSPsl 0 divides by zero, caught below
            ' as a failure.
            hj_Use_Multiplier = Int(hj_sl / HD_GspZsp.SaleSPsl)
            ' Example: SaleSPsl 2, HDspsl 1, five qualifying units and one gift unit give a
            ' multiplier of 2 but only 1 gift unit, so the else branch limits use to Int(1/1) × 2
            ' = 2 qualifying units and Int(2/2) × 1 = 1 gift unit.
            If hj_Hdsl >= hj_Use_Multiplier * HD_GspZsp.HDspsl Then '活动商品数量足够 按满足倍数使用
                hj_use_sl = hj_Use_Multiplier * HD_GspZsp.SaleSPsl '分批使用数量
                hj_use_hdsl = hj_Use_Multiplier * HD_GspZsp.HDspsl
            Else
                hj_use_sl = Int(hj_Hdsl / HD_GspZsp.HDspsl) * HD_GspZsp.SaleSPsl
                hj_use_hdsl = Int(hj_use_sl / HD_GspZsp.SaleSPsl) * HD_GspZsp.HDspsl
            End If
            ' Zero on either side means the ratio cannot be met even once.
            If hj_use_sl = 0 Or hj_use_hdsl = 0 Then '不能参加活动
                Return False
            End If



            For dg = 0 To Fqt.DGV.Rows.Count - 1
                If Fqt.DGV.Rows(dg).Cells("活动类型").Value.ToString <> "" Then
                    Continue For
                End If

                Dim dgv_spbh As String = Fqt.DGV.Rows(dg).Cells("商品编号").Value.ToString
                Dim dgv_ys As String = Fqt.DGV.Rows(dg).Cells("颜色").Value.ToString
                Dim dgv_cm As String = Fqt.DGV.Rows(dg).Cells("尺码").Value.ToString
                ' The quantity is held as a String and converted implicitly when it is compared
                ' with and subtracted from the Decimal remainders.
                Dim dgv_sl As String = Fqt.DGV.Rows(dg).Cells("数量").Value

                ' Qualifying rows are tagged but keep their price; once hj_use_sl falls to zero or
                ' below no further qualifying rows are taken.
                If HD_GspZsp.SaleSPbh = dgv_spbh And HD_GspZsp.SaleSPYs = dgv_ys And HD_GspZsp.SaleSPCm = dgv_cm And hj_use_sl > 0 Then
                    If hj_use_sl < dgv_sl Then
                        If Fqt.DGV_Row_SPLIT(dg, hj_use_sl) = False Then Return False
                    End If

                    Fqt.DGV.Rows(dg).Cells("活动类型").Value = Hdtype
                    Fqt.DGV.Rows(dg).Cells("活动名称").Value = HD_GspZsp.mc
                    ret_flag = True
                    hj_use_sl -= dgv_sl
                End If

                ' Gift rows are split down to the remaining gift quantity, then priced at zero
                ' through 折扣.
                If HD_GspZsp.HDspbh = dgv_spbh And HD_GspZsp.HDspYs = dgv_ys And HD_GspZsp.HDspCm = dgv_cm And hj_use_hdsl > 0 Then
                    If hj_use_hdsl < dgv_sl Then
                        If Fqt.DGV_Row_SPLIT(dg, hj_use_hdsl) = False Then Return False
                    End If
                    Fqt.DGV.Rows(dg).Cells("活动类型").Value = Hdtype
                    Fqt.DGV.Rows(dg).Cells("活动名称").Value = HD_GspZsp.mc
                    Fqt.DGV.Rows(dg).Cells("折扣").Value = 0
                    Fqt.DGV.Rows(dg).Cells("金额").Value = Fqt.DGV.Rows(dg).Cells("数量").Value * Fqt.DGV.Rows(dg).Cells("单价").Value * Fqt.DGV.Rows(dg).Cells("折扣").Value
                    Fqt.JE_Row_Chg(3, Fqt.DGV.Rows(dg), Fqt.DGV.Rows(dg).Cells("数量").Value, Fqt.DGV.Rows(dg).Cells("金额").Value)
                    ret_flag = True
                    hj_use_hdsl -= dgv_sl
                End If

            Next
            Return ret_flag
        Catch ex As Exception
            MessageBox.Show("参加活动:" & HD_GspZsp.mc & " 失败！" & vbCrLf & ex.Message)
            Return False
        End Try


    End Function
    ''' <summary>
    ''' Reads KBXS headers and, for each, its detail lines from 零售活动_捆绑销售 matched by name into
    ''' parallel arrays; HDhjje comes from 活动金额 and HDhjsl from 活动折扣, mirroring HD_KBXS_Add. Nothing
    ''' is returned for no headers or any error.
    ''' </summary>
    Public Function HD_KBXS_Read_ALL(ByVal mc As String) As _HD_KBXS()
        Dim Ret() As _HD_KBXS = Nothing
        Dim n As Integer = -1

        Dim rs As OleDb.OleDbDataReader = Nothing
        Dim rs_kbxs As OleDb.OleDbDataReader = Nothing

        Try
            Strsql = "select * from 零售活动 where 活动类型='" & LSHD.KBXS & "' "
            If mc <> "" Then
                Strsql = Strsql & " and 活动名称='" & Sql_Str(mc) & "'"
            End If
            Strsql = Strsql & " order by 参加顺序,id"

            CNmain.RunSql(Strsql, rs)
            If rs.HasRows = False Then
                Return Nothing
            End If

            Do While rs.Read

                n += 1
                ReDim Preserve Ret(n)
                Ret(n).mc = rs("活动名称")
                Ret(n).bz = rs("活动详情")
                Ret(n).StartTime = rs("起始时间")
                Ret(n).EndTime = rs("终止时间")
                Ret(n).HdStoreName = rs("活动范围")
                Ret(n).HDYQ = rs("活动要求")

                Ret(n).HDhjje = rs("活动金额")
                Ret(n).HDhjsl = rs("活动折扣")
                Strsql = "select * from 零售活动_捆绑销售 where 活动名称='" & Sql_Str(rs("活动名称").ToString) & "' "

                ' The detail reader from the previous header is closed before the variable is
                ' reused for the next query.
                If Not IsNothing(rs_kbxs) Then
                    rs_kbxs.Close()

                End If

                CNmain.RunSql(Strsql, rs_kbxs)

                ' Without detail rows the line arrays are Nothing, which CheckHD_KBXS and the Add
                ' functions test for or trip over.
                If rs_kbxs.HasRows = False Then

                    Ret(n).HDspbh = Nothing
                    Ret(n).HDspys = Nothing
                    Ret(n).HDspcm = Nothing
                    Ret(n).HDspsl = Nothing
                    Ret(n).HDspdj = Nothing
                    Ret(n).HDspzk = Nothing

                Else
                    Dim s As Integer = -1
                    Do While rs_kbxs.Read
                        s += 1

                        ' All six arrays grow together so index s always describes the same line.
                        ReDim Preserve Ret(n).HDspbh(s)
                        ReDim Preserve Ret(n).HDspys(s)
                        ReDim Preserve Ret(n).HDspcm(s)
                        ReDim Preserve Ret(n).HDspsl(s)
                        ReDim Preserve Ret(n).HDspdj(s)
                        ReDim Preserve Ret(n).HDspzk(s)
                        Ret(n).HDspbh(s) = rs_kbxs("活动商品编号")
                        Ret(n).HDspys(s) = rs_kbxs("活动颜色")
                        Ret(n).HDspcm(s) = rs_kbxs("活动尺码")
                        Ret(n).HDspsl(s) = rs_kbxs("活动数量")
                        Ret(n).HDspdj(s) = rs_kbxs("活动单价")
                        Ret(n).HDspzk(s) = rs_kbxs("活动折扣")
                    Loop

                End If

            Loop


            Return Ret

        Catch ex As Exception
            Return Nothing
        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If
            If Not IsNothing(rs_kbxs) Then
                rs_kbxs.Close()
            End If

        End Try

    End Function
    ''' <summary>
    ''' Same reading as HD_KBXS_Read_ALL for GDZHXS rows, except the 活动名称 goes into BH;
    ''' Fqt_HD_GDZHXS relies on HDspbh being Nothing when there are no lines.
    ''' </summary>
    Public Function HD_GDZHXS_Read_ALL(ByVal mc As String) As _HD_GDZHXS()
        Dim Ret() As _HD_GDZHXS = Nothing
        Dim n As Integer = -1

        Dim rs As OleDb.OleDbDataReader = Nothing
        Dim rs_kbxs As OleDb.OleDbDataReader = Nothing

        Try
            Strsql = "select * from 零售活动 where 活动类型='" & LSHD.GDZHXS & "' "
            If mc <> "" Then
                Strsql = Strsql & " and 活动名称='" & Sql_Str(mc) & "'"
            End If
            Strsql = Strsql & " order by 参加顺序,id"

            CNmain.RunSql(Strsql, rs)
            If rs.HasRows = False Then
                Return Nothing
            End If

            Do While rs.Read

                n += 1
                ReDim Preserve Ret(n)
                Ret(n).BH = rs("活动名称")
                Ret(n).bz = rs("活动详情")
                Ret(n).StartTime = rs("起始时间")
                Ret(n).EndTime = rs("终止时间")
                Ret(n).HdStoreName = rs("活动范围")
                Ret(n).HDYQ = rs("活动要求")

                Ret(n).HDhjje = rs("活动金额")
                Ret(n).HDhjsl = rs("活动折扣")
                Strsql = "select * from 零售活动_捆绑销售 where 活动名称='" & Sql_Str(rs("活动名称").ToString) & "' "

                If Not IsNothing(rs_kbxs) Then
                    rs_kbxs.Close()

                End If

                CNmain.RunSql(Strsql, rs_kbxs)

                If rs_kbxs.HasRows = False Then

                    Ret(n).HDspbh = Nothing
                    Ret(n).HDspys = Nothing
                    Ret(n).HDspcm = Nothing
                    Ret(n).HDspsl = Nothing
                    Ret(n).HDspdj = Nothing
                    Ret(n).HDspzk = Nothing

                Else
                    Dim s As Integer = -1
                    Do While rs_kbxs.Read
                        s += 1

                        ReDim Preserve Ret(n).HDspbh(s)
                        ReDim Preserve Ret(n).HDspys(s)
                        ReDim Preserve Ret(n).HDspcm(s)
                        ReDim Preserve Ret(n).HDspsl(s)
                        ReDim Preserve Ret(n).HDspdj(s)
                        ReDim Preserve Ret(n).HDspzk(s)
                        Ret(n).HDspbh(s) = rs_kbxs("活动商品编号")
                        Ret(n).HDspys(s) = rs_kbxs("活动颜色")
                        Ret(n).HDspcm(s) = rs_kbxs("活动尺码")
                        Ret(n).HDspsl(s) = rs_kbxs("活动数量")
                        Ret(n).HDspdj(s) = rs_kbxs("活动单价")
                        Ret(n).HDspzk(s) = rs_kbxs("活动折扣")
                    Loop

                End If

            Loop


            Return Ret

        Catch ex As Exception
            Return Nothing
        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If
            If Not IsNothing(rs_kbxs) Then
                rs_kbxs.Close()
            End If

        End Try

    End Function
    ''' <summary>
    ''' Reads RXSPZH headers: 满足数量 into HDsl, 活动金额 into HDdj, 活动折扣 into HDZK and 活动数量 into HDspzl.
    ''' From the detail table only item number, color and size are read; the 1s written there by
    ''' HD_RXSPZH_Add are not read back.
    ''' </summary>
    Public Function HD_RXSPZH_Read_ALL(ByVal mc As String) As _HD_RXSPZH()
        Dim Ret() As _HD_RXSPZH = Nothing
        Dim n As Integer = -1

        Dim rs As OleDb.OleDbDataReader = Nothing
        Dim rs_kbxs As OleDb.OleDbDataReader = Nothing

        Try
            Strsql = "select * from 零售活动 where 活动类型='" & LSHD.RXSPZH & "' "
            If mc <> "" Then
                Strsql = Strsql & " and 活动名称='" & Sql_Str(mc) & "'"
            End If
            Strsql = Strsql & " order by 参加顺序,id"

            CNmain.RunSql(Strsql, rs)
            If rs.HasRows = False Then
                Return Nothing
            End If

            Do While rs.Read

                n += 1
                ReDim Preserve Ret(n)
                Ret(n).mc = rs("活动名称")
                Ret(n).bz = rs("活动详情")
                Ret(n).StartTime = rs("起始时间")
                Ret(n).EndTime = rs("终止时间")
                Ret(n).HdStoreName = rs("活动范围")
                Ret(n).HDYQ = rs("活动要求")

                Ret(n).HDsl = rs("满足数量")
                Ret(n).HDdj = rs("活动金额")
                Ret(n).HDZK = rs("活动折扣")
                Ret(n).HDspzl = rs("活动数量")


                Strsql = "select * from 零售活动_捆绑销售 where 活动名称='" & Sql_Str(rs("活动名称").ToString) & "' "

                If Not IsNothing(rs_kbxs) Then
                    rs_kbxs.Close()

                End If

                CNmain.RunSql(Strsql, rs_kbxs)

                If rs_kbxs.HasRows = False Then

                    Ret(n).HDspbh = Nothing
                    Ret(n).HDspys = Nothing
                    Ret(n).HDspcm = Nothing
                Else

                    Dim s As Integer = -1
                    Do While rs_kbxs.Read
                        s += 1
                        ReDim Preserve Ret(n).HDspbh(s)
                        ReDim Preserve Ret(n).HDspys(s)
                        ReDim Preserve Ret(n).HDspcm(s)
                        Ret(n).HDspbh(s) = rs_kbxs("活动商品编号")
                        Ret(n).HDspys(s) = rs_kbxs("活动颜色")
                        Ret(n).HDspcm(s) = rs_kbxs("活动尺码")
                    Loop

                End If

            Loop


            Return Ret

        Catch ex As Exception
            Return Nothing
        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If
            If Not IsNothing(rs_kbxs) Then
                rs_kbxs.Close()
            End If

        End Try

    End Function

    ''' <summary>
    ''' Reads DPZK headers with 活动数量 into HDspzl and, per detail line, item, color, size, 活动单价 and
    ''' 活动折扣; the detail 活动数量 is not read.
    ''' </summary>
    Public Function HD_DPZK_Read_ALL(ByVal mc As String) As _HD_DPZK()
        Dim Ret() As _HD_DPZK = Nothing
        Dim n As Integer = -1
        Dim rs As OleDb.OleDbDataReader = Nothing
        Dim rs_kbxs As OleDb.OleDbDataReader = Nothing

        Try
            Strsql = "select * from 零售活动 where 活动类型='" & LSHD.DPZK & "' "
            If mc <> "" Then
                Strsql = Strsql & " and 活动名称='" & Sql_Str(mc) & "'"
            End If
            Strsql = Strsql & " order by 参加顺序,id"

            CNmain.RunSql(Strsql, rs)
            If rs.HasRows = False Then
                Return Nothing
            End If

            Do While rs.Read

                n += 1
                ReDim Preserve Ret(n)
                Ret(n).mc = rs("活动名称")
                Ret(n).bz = rs("活动详情")
                Ret(n).StartTime = rs("起始时间")
                Ret(n).EndTime = rs("终止时间")
                Ret(n).HdStoreName = rs("活动范围")
                Ret(n).HDYQ = rs("活动要求")
                Ret(n).HDspzl = rs("活动数量")

                Strsql = "select * from 零售活动_捆绑销售 where 活动名称='" & Sql_Str(rs("活动名称").ToString) & "' "

                If Not IsNothing(rs_kbxs) Then
                    rs_kbxs.Close()

                End If

                CNmain.RunSql(Strsql, rs_kbxs)

                If rs_kbxs.HasRows = False Then


                    Ret(n).HDspbh = Nothing
                    Ret(n).HDspys = Nothing
                    Ret(n).HDspcm = Nothing
                    Ret(n).HDspzk = Nothing

                Else
                    Dim s As Integer = -1
                    Do While rs_kbxs.Read
                        s += 1

                        ReDim Preserve Ret(n).HDspbh(s)
                        ReDim Preserve Ret(n).HDspys(s)
                        ReDim Preserve Ret(n).HDspcm(s)
                        ReDim Preserve Ret(n).HDspdj(s)
                        ReDim Preserve Ret(n).HDspzk(s)


                        Ret(n).HDspbh(s) = rs_kbxs("活动商品编号")
                        Ret(n).HDspys(s) = rs_kbxs("活动颜色")
                        Ret(n).HDspcm(s) = rs_kbxs("活动尺码")

                        Ret(n).HDspdj(s) = rs_kbxs("活动单价")
                        Ret(n).HDspzk(s) = rs_kbxs("活动折扣")

                    Loop

                End If

            Loop


            Return Ret

        Catch ex As Exception
            Return Nothing
        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If
            If Not IsNothing(rs_kbxs) Then
                rs_kbxs.Close()
            End If

        End Try

    End Function
    ''' <summary>
    ''' Flattens a KBXS promotion: HDhjje goes to 活动金额 and HDhjsl to 活动折扣 in the header, and each
    ''' line becomes one detail row keyed by the same name. Every other line array must be at least
    ''' as long as HDspbh, or the copy throws and the Catch reports failure. Without lines only the
    ''' header row is written.
    ''' </summary>
    Public Function HD_KBXS_Add(ByVal HD_KBXS As _HD_KBXS) As Boolean
        Dim t_LS_HD As _LS_HD_Table

        Try
            Try


                t_LS_HD.HDType = LSHD.KBXS
                t_LS_HD.mc = HD_KBXS.mc
                t_LS_HD.bz = HD_KBXS.bz
                t_LS_HD.StartTime = HD_KBXS.StartTime
                t_LS_HD.EndTime = HD_KBXS.EndTime
                t_LS_HD.HdStoreName = HD_KBXS.HdStoreName
                t_LS_HD.HDYQ = HD_KBXS.HDYQ
                t_LS_HD.SaleJe = 0
                t_LS_HD.Salespbh = ""
                t_LS_HD.Salespys = ""
                t_LS_HD.Salespcm = ""
                t_LS_HD.Salespsl = 0
                t_LS_HD.HdJe = HD_KBXS.HDhjje
                t_LS_HD.Hdzk = HD_KBXS.HDhjsl
                t_LS_HD.HDspbh = ""
                t_LS_HD.HDspys = ""
                t_LS_HD.HDspcm = ""
                t_LS_HD.HDspsl = 0
                t_LS_HD.Splb = ""

                Dim t_LS_HD_KBXS As _LS_HD_KBXS_Table
                If IsNothing(HD_KBXS.HDspbh) = False Then
                    t_LS_HD_KBXS.mc = t_LS_HD.mc
                    ReDim t_LS_HD_KBXS.HDspbh(HD_KBXS.HDspbh.GetUpperBound(0))
                    ReDim t_LS_HD_KBXS.HDspys(HD_KBXS.HDspbh.GetUpperBound(0))
                    ReDim t_LS_HD_KBXS.HDspcm(HD_KBXS.HDspbh.GetUpperBound(0))
                    ReDim t_LS_HD_KBXS.HDspsl(HD_KBXS.HDspbh.GetUpperBound(0))
                    ReDim t_LS_HD_KBXS.HDspdj(HD_KBXS.HDspbh.GetUpperBound(0))
                    ReDim t_LS_HD_KBXS.HDspzk(HD_KBXS.HDspbh.GetUpperBound(0))
                    For i = 0 To HD_KBXS.HDspbh.GetUpperBound(0)
                        t_LS_HD_KBXS.HDspbh(i) = HD_KBXS.HDspbh(i)
                        t_LS_HD_KBXS.HDspys(i) = HD_KBXS.HDspys(i)
                        t_LS_HD_KBXS.HDspcm(i) = HD_KBXS.HDspcm(i)
                        t_LS_HD_KBXS.HDspsl(i) = HD_KBXS.HDspsl(i)
                        t_LS_HD_KBXS.HDspdj(i) = HD_KBXS.HDspdj(i)
                        t_LS_HD_KBXS.HDspzk(i) = HD_KBXS.HDspzk(i)
                    Next
                End If
                Return HD_add(t_LS_HD, t_LS_HD_KBXS)
            Catch ex As Exception
                MessageBox.Show("增加活动失败！" + vbCrLf + ex.Message)
                Return False
            End Try

        Finally
        End Try


    End Function
    ''' <summary>
    ''' Same as HD_KBXS_Add for GDZHXS, except the name written to 活动名称 is BH.
    ''' </summary>
    Public Function HD_GDZHXS_Add(ByVal HD_GDZHXS As _HD_GDZHXS) As Boolean
        Dim t_LS_HD As _LS_HD_Table
        Try
            Try


                t_LS_HD.HDType = LSHD.GDZHXS
                t_LS_HD.mc = HD_GDZHXS.BH
                t_LS_HD.bz = HD_GDZHXS.bz
                t_LS_HD.StartTime = HD_GDZHXS.StartTime
                t_LS_HD.EndTime = HD_GDZHXS.EndTime
                t_LS_HD.HdStoreName = HD_GDZHXS.HdStoreName
                t_LS_HD.HDYQ = HD_GDZHXS.HDYQ

                t_LS_HD.SaleJe = 0
                t_LS_HD.Salespbh = ""
                t_LS_HD.Salespys = ""
                t_LS_HD.Salespcm = ""
                t_LS_HD.Salespsl = 0
                t_LS_HD.HdJe = HD_GDZHXS.HDhjje
                t_LS_HD.Hdzk = HD_GDZHXS.HDhjsl
                t_LS_HD.HDspbh = ""
                t_LS_HD.HDspys = ""
                t_LS_HD.HDspcm = ""
                t_LS_HD.HDspsl = 0
                t_LS_HD.Splb = ""

                Dim t_LS_HD_KBXS As _LS_HD_KBXS_Table
                If IsNothing(HD_GDZHXS.HDspbh) = False Then
                    t_LS_HD_KBXS.mc = t_LS_HD.mc
                    ReDim t_LS_HD_KBXS.HDspbh(HD_GDZHXS.HDspbh.GetUpperBound(0))
                    ReDim t_LS_HD_KBXS.HDspys(HD_GDZHXS.HDspbh.GetUpperBound(0))
                    ReDim t_LS_HD_KBXS.HDspcm(HD_GDZHXS.HDspbh.GetUpperBound(0))
                    ReDim t_LS_HD_KBXS.HDspsl(HD_GDZHXS.HDspbh.GetUpperBound(0))
                    ReDim t_LS_HD_KBXS.HDspdj(HD_GDZHXS.HDspbh.GetUpperBound(0))
                    ReDim t_LS_HD_KBXS.HDspzk(HD_GDZHXS.HDspbh.GetUpperBound(0))
                    For i = 0 To HD_GDZHXS.HDspbh.GetUpperBound(0)
                        t_LS_HD_KBXS.HDspbh(i) = HD_GDZHXS.HDspbh(i)
                        t_LS_HD_KBXS.HDspys(i) = HD_GDZHXS.HDspys(i)
                        t_LS_HD_KBXS.HDspcm(i) = HD_GDZHXS.HDspcm(i)
                        t_LS_HD_KBXS.HDspsl(i) = HD_GDZHXS.HDspsl(i)
                        t_LS_HD_KBXS.HDspdj(i) = HD_GDZHXS.HDspdj(i)
                        t_LS_HD_KBXS.HDspzk(i) = HD_GDZHXS.HDspzk(i)
                    Next
                End If
                Return HD_add(t_LS_HD, t_LS_HD_KBXS)
            Catch ex As Exception
                MessageBox.Show("增加活动失败！" + vbCrLf + ex.Message)
                Return False
            End Try

        Finally
        End Try


    End Function
    ''' <summary>
    ''' The count HDsl goes to 满足数量, HDdj to 活动金额, HDZK to 活动折扣 and HDspzl to 活动数量; detail rows
    ''' carry only item identity, with quantity, price and discount all written as 1.
    ''' </summary>
    Public Function HD_RXSPZH_Add(ByVal HD_RXSPZH As _HD_RXSPZH) As Boolean
        Dim t_LS_HD As _LS_HD_Table
        Try
            Try

                t_LS_HD.HDType = LSHD.RXSPZH
                t_LS_HD.mc = HD_RXSPZH.mc
                t_LS_HD.bz = HD_RXSPZH.bz
                t_LS_HD.StartTime = HD_RXSPZH.StartTime
                t_LS_HD.EndTime = HD_RXSPZH.EndTime
                t_LS_HD.HdStoreName = HD_RXSPZH.HdStoreName
                t_LS_HD.HDYQ = HD_RXSPZH.HDYQ
                t_LS_HD.SaleJe = 0
                t_LS_HD.Salespbh = ""
                t_LS_HD.Salespys = ""
                t_LS_HD.Salespcm = ""
                t_LS_HD.Salespsl = HD_RXSPZH.HDsl
                t_LS_HD.HdJe = HD_RXSPZH.HDdj
                t_LS_HD.Hdzk = HD_RXSPZH.HDZK
                t_LS_HD.HDspbh = ""
                t_LS_HD.HDspys = ""
                t_LS_HD.HDspcm = ""
                t_LS_HD.HDspsl = HD_RXSPZH.HDspzl
                t_LS_HD.Splb = ""

                Dim t_LS_HD_KBXS As _LS_HD_KBXS_Table
                If IsNothing(HD_RXSPZH.HDspbh) = False Then
                    t_LS_HD_KBXS.mc = t_LS_HD.mc
                    ReDim t_LS_HD_KBXS.HDspbh(HD_RXSPZH.HDspbh.GetUpperBound(0))
                    ReDim t_LS_HD_KBXS.HDspys(HD_RXSPZH.HDspbh.GetUpperBound(0))
                    ReDim t_LS_HD_KBXS.HDspcm(HD_RXSPZH.HDspbh.GetUpperBound(0))
                    ReDim t_LS_HD_KBXS.HDspsl(HD_RXSPZH.HDspbh.GetUpperBound(0))
                    ReDim t_LS_HD_KBXS.HDspdj(HD_RXSPZH.HDspbh.GetUpperBound(0))
                    ReDim t_LS_HD_KBXS.HDspzk(HD_RXSPZH.HDspbh.GetUpperBound(0))
                    For i = 0 To HD_RXSPZH.HDspbh.GetUpperBound(0)
                        t_LS_HD_KBXS.HDspbh(i) = HD_RXSPZH.HDspbh(i)
                        t_LS_HD_KBXS.HDspys(i) = HD_RXSPZH.HDspys(i)
                        t_LS_HD_KBXS.HDspcm(i) = HD_RXSPZH.HDspcm(i)
                        t_LS_HD_KBXS.HDspsl(i) = 1
                        t_LS_HD_KBXS.HDspdj(i) = 1
                        t_LS_HD_KBXS.HDspzk(i) = 1
                    Next
                End If
                Return HD_add(t_LS_HD, t_LS_HD_KBXS)

            Catch ex As Exception
                MessageBox.Show("增加活动失败！" + vbCrLf + ex.Message)
                Return False
            End Try

        Finally
        End Try


    End Function
    ''' <summary>
    ''' Header carries HDspzl in 活动数量 while 活动金额 and 活动折扣 keep the structure's zero defaults; each
    ''' line keeps its own price and discount, with quantity written as 1.
    ''' </summary>
    Public Function HD_DPZK_Add(ByVal HD_DPZK As _HD_DPZK) As Boolean
        Dim t_LS_HD As _LS_HD_Table
        Try
            Try


                t_LS_HD.HDType = LSHD.DPZK
                t_LS_HD.mc = HD_DPZK.mc
                t_LS_HD.bz = HD_DPZK.bz
                t_LS_HD.StartTime = HD_DPZK.StartTime
                t_LS_HD.EndTime = HD_DPZK.EndTime
                t_LS_HD.HdStoreName = HD_DPZK.HdStoreName
                t_LS_HD.HDYQ = HD_DPZK.HDYQ
                t_LS_HD.SaleJe = 0
                t_LS_HD.Salespbh = ""
                t_LS_HD.Salespys = ""
                t_LS_HD.Salespcm = ""
                t_LS_HD.Salespsl = 0
                t_LS_HD.HDspbh = ""
                t_LS_HD.HDspys = ""
                t_LS_HD.HDspcm = ""
                t_LS_HD.HDspsl = HD_DPZK.HDspzl
                t_LS_HD.Splb = ""

                Dim t_LS_HD_KBXS As _LS_HD_KBXS_Table
                If IsNothing(HD_DPZK.HDspbh) = False Then
                    t_LS_HD_KBXS.mc = t_LS_HD.mc
                    ReDim t_LS_HD_KBXS.HDspbh(HD_DPZK.HDspbh.GetUpperBound(0))
                    ReDim t_LS_HD_KBXS.HDspys(HD_DPZK.HDspbh.GetUpperBound(0))
                    ReDim t_LS_HD_KBXS.HDspcm(HD_DPZK.HDspbh.GetUpperBound(0))
                    ReDim t_LS_HD_KBXS.HDspsl(HD_DPZK.HDspbh.GetUpperBound(0))
                    ReDim t_LS_HD_KBXS.HDspdj(HD_DPZK.HDspbh.GetUpperBound(0))
                    ReDim t_LS_HD_KBXS.HDspzk(HD_DPZK.HDspbh.GetUpperBound(0))
                    For i = 0 To HD_DPZK.HDspbh.GetUpperBound(0)
                        t_LS_HD_KBXS.HDspbh(i) = HD_DPZK.HDspbh(i)
                        t_LS_HD_KBXS.HDspys(i) = HD_DPZK.HDspys(i)
                        t_LS_HD_KBXS.HDspcm(i) = HD_DPZK.HDspcm(i)
                        t_LS_HD_KBXS.HDspsl(i) = 1
                        t_LS_HD_KBXS.HDspdj(i) = HD_DPZK.HDspdj(i)
                        t_LS_HD_KBXS.HDspzk(i) = HD_DPZK.HDspzk(i)
                    Next
                End If
                Return HD_add(t_LS_HD, t_LS_HD_KBXS)


            Catch ex As Exception
                MessageBox.Show("增加活动失败！" + vbCrLf + ex.Message)
                Return False
            End Try

        Finally
        End Try


    End Function

    ''' <summary>
    ''' Returns the next free 参加顺序: max + 1, so a maximum of 7 gives 8; a converted maximum of 0 or
    ''' below, no row, or an error gives 1. The local Strsql matters because HD_add calls this while
    ''' building its insert in the module-level Strsql.
    ''' </summary>
    Private Function Get_max_sort_no()


        Dim num As Integer = 1
        Dim Strsql As String = "select max(参加顺序) as maxno from 零售活动 "

        Dim rs As OleDb.OleDbDataReader = Nothing
        Try

            CNmain.RunSql(Strsql, rs)
            If rs.HasRows = True Then
                rs.Read()
                num = OC_DbFiledVal_Ret_LongVal(rs("maxno"))
                If num <= 0 Then
                    num = 1
                Else
                    num += 1
                End If
            Else
                num = 1
            End If
            If num <= 0 Then num = 1
            Return num

        Catch ex As Exception
            MessageBox.Show("读取当前最新活动参加顺序失败!" & vbCrLf & ex.Message)
            Return 1
        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If
        End Try


    End Function


    ''' <summary>
    ''' Rewrites 参加顺序 as 1, 2, 3 … across all types in current order, with id breaking ties.
    ''' Example: (参加顺序 3, id 5), (3, 2), (10, 9) become id 2 → 1, id 5 → 2, id 9 → 3. Each update
    ''' runs separately, outside any transaction.
    ''' </summary>
    Public Function HD_Sort_re_creat() As Boolean
        Dim i As Integer = 0
        Dim rs As OleDb.OleDbDataReader = Nothing
        Dim Strsql As String

        Try
            Strsql = "select id, 参加顺序 from 零售活动 order by 参加顺序,id"
            If Not IsNothing(rs) Then
                rs.Close()
            End If
            CNmain.RunSql(Strsql, rs)

            Do While rs.Read
                i += 1
                Strsql = "update 零售活动 set 参加顺序 =" + CStr(i) & " where id=" & rs("id")
                CNmain.RunSql(Strsql)

            Loop
            Return True

        Catch ex As Exception
            MessageBox.Show("将所有活动从1 开始重新写入 参加顺序 值失败!" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If
        End Try


    End Function

    ''' <summary>
    ''' Looks up one promotion by type and name; both outputs stay -1 and the result is False when
    ''' no row matches or the query fails.
    ''' </summary>
    Public Function HD_Get_sortNo_AND_Id(ByVal hdtype As String, ByVal hdmc As String, ByRef Ret_Sort_NO As Long, ByRef Ret_Id As Long) As Boolean
        Ret_Sort_NO = -1
        Ret_Id = -1
        Dim num As Integer = 1

        Dim rs As OleDb.OleDbDataReader = Nothing
        Dim mc As Long = 0
        Dim Mid As Long = 0

        Dim Strsql As String
        Try
            Strsql = "select id, 参加顺序 from 零售活动 where 活动类型='" & Sql_Str(hdtype) & "' and 活动名称='" & Sql_Str(hdmc) & "'"
            If Not IsNothing(rs) Then
                rs.Close()
            End If
            CNmain.RunSql(Strsql, rs)
            If rs.HasRows = False Then
                Return False

            End If

            rs.Read()

            Ret_Id = OC_DbFiledVal_Ret_LongVal(rs("id"))
            Ret_Sort_NO = OC_DbFiledVal_Ret_LongVal(rs("参加顺序"))


            Return True
        Catch ex As Exception
            MessageBox.Show("读取当前活动参加顺序和ID失败!" & vbCrLf & ex.Message)
            Return False


        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Moves a promotion one place earlier among promotions of the same type. Renumbering first
    ''' makes every 参加顺序 distinct, then the nearest lower value of the same type is swapped with
    ''' this one. Example: A (type X, 1), B (type Y, 2), C (type X, 3): moving C up gives C 1 and A
    ''' 3 while B stays 2. Already first in its type returns True with nothing changed.
    ''' </summary>
    Public Function HD_Sort_up_1(ByVal hdtype As String, ByVal hdmc As String) As Boolean
        HD_Sort_re_creat()

        Dim num As Integer = 1

        Dim rs As OleDb.OleDbDataReader = Nothing
        Dim mc As Long = 0
        Dim Mid As Long = 0
        Dim sm_sortno As Long = 0
        Dim sm_Id As Long = 0
        Dim Strsql As String = ""

        Try
            ' mc receives the 参加顺序 and Mid the id of the promotion being moved.
            If HD_Get_sortNo_AND_Id(hdtype, hdmc, mc, Mid) = False Then
                MessageBox.Show("活动读取失败!")
                Return False
            End If

            Strsql = "select top 1 id,参加顺序  from 零售活动 where 活动类型='" & Sql_Str(hdtype) & "' and 参加顺序 < " & mc & " order by 参加顺序 desc ,id desc "
            If Not IsNothing(rs) Then
                rs.Close()
            End If
            CNmain.RunSql(Strsql, rs)
            If rs.HasRows = False Then
                Return True
            End If

            rs.Read()

            sm_Id = OC_DbFiledVal_Ret_LongVal(rs("id"))
            sm_sortno = OC_DbFiledVal_Ret_LongVal(rs("参加顺序"))

            ' The swap is two separate updates, this one giving the moved row the neighbour's
            ' number and the next giving the neighbour the old one.
            Strsql = "update 零售活动 set 参加顺序 =" & sm_sortno & " where id=" & Mid
            CNmain.RunSql(Strsql)

            Strsql = "update 零售活动 set 参加顺序 =" & mc & " where id=" & sm_Id
            CNmain.RunSql(Strsql)


            Return True
        Catch ex As Exception
            MessageBox.Show("当前活动参加顺序调整失败!" & vbCrLf & ex.Message)
            Return False


        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If
        End Try


    End Function

    ''' <summary>
    ''' Mirror of HD_Sort_up_1: swaps with the nearest higher 参加顺序 of the same type and returns True
    ''' with no change when already last in its type.
    ''' </summary>
    Public Function HD_Sort_down_1(ByVal hdtype As String, ByVal hdmc As String) As Boolean
        HD_Sort_re_creat()
        Dim num As Integer = 1

        Dim rs As OleDb.OleDbDataReader = Nothing
        Dim mc As Long = 0
        Dim Mid As Long = 0
        Dim sm_sortno As Long = 0
        Dim sm_Id As Long = 0
        Dim Strsql As String = ""

        Try
            If HD_Get_sortNo_AND_Id(hdtype, hdmc, mc, Mid) = False Then
                MessageBox.Show("活动读取失败!")
                Return False
            End If

            Strsql = "select  top 1 id ,参加顺序  from 零售活动 where 活动类型='" & Sql_Str(hdtype) & "' and 参加顺序 > " & mc & " order by 参加顺序   ,id   "
            If Not IsNothing(rs) Then
                rs.Close()
            End If
            CNmain.RunSql(Strsql, rs)
            If rs.HasRows = False Then
                Return True
            End If

            rs.Read()

            sm_Id = OC_DbFiledVal_Ret_LongVal(rs("id"))
            sm_sortno = OC_DbFiledVal_Ret_LongVal(rs("参加顺序"))

            Strsql = "update 零售活动 set 参加顺序 =" & sm_sortno & " where id=" & Mid
            CNmain.RunSql(Strsql)

            Strsql = "update 零售活动 set 参加顺序 =" & mc & " where id=" & sm_Id
            CNmain.RunSql(Strsql)


            Return True
        Catch ex As Exception
            MessageBox.Show("当前活动参加顺序调整失败!" & vbCrLf & ex.Message)
            Return False


        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' After the first renumbering every 参加顺序 is at least 1, so setting -1 and renumbering again
    ''' puts this promotion first across all types, not only its own.
    ''' </summary>
    Public Function HD_Sort_first(ByVal hdtype As String, ByVal hdmc As String) As Boolean
        HD_Sort_re_creat()
        Dim num As Integer = 1

        Dim rs As OleDb.OleDbDataReader = Nothing
        Dim mc As Long = 0
        Dim Mid As Long = 0
        Dim Strsql As String = "s"

        Try
            If HD_Get_sortNo_AND_Id(hdtype, hdmc, mc, Mid) = False Then
                MessageBox.Show("活动读取失败!")
                Return False
            End If

            Strsql = "update 零售活动 set 参加顺序 =-1 where id=" & Mid
            CNmain.RunSql(Strsql)
            HD_Sort_re_creat()
            Return True
        Catch ex As Exception
            MessageBox.Show("当前活动参加顺序调整失败!" & vbCrLf & ex.Message)
            Return False


        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If
        End Try


    End Function
    ''' <summary>
    ''' Setting 9999999 and renumbering puts the promotion last across all types, as long as fewer
    ''' promotions exist than that value.
    ''' </summary>
    Public Function HD_Sort_end(ByVal hdtype As String, ByVal hdmc As String) As Boolean
        HD_Sort_re_creat()
        Dim num As Integer = 1

        Dim rs As OleDb.OleDbDataReader = Nothing
        Dim mc As Long = 0
        Dim Mid As Long = 0
        Dim Strsql As String = "s"

        Try
            If HD_Get_sortNo_AND_Id(hdtype, hdmc, mc, Mid) = False Then
                MessageBox.Show("活动读取失败!")
                Return False
            End If

            Strsql = "update 零售活动 set 参加顺序 =9999999 where id=" & Mid
            CNmain.RunSql(Strsql)
            HD_Sort_re_creat()
            Return True
        Catch ex As Exception
            MessageBox.Show("当前活动参加顺序调整失败!" & vbCrLf & ex.Message)
            Return False


        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Adds one promotion: trims the name on its own copy of the structure, refuses an empty name
    ''' or one already used by any type, then inserts the header row with the next 参加顺序 and each
    ''' detail line inside one transaction. Any exception rolls back and shows a message.
    ''' Check_hdmc_Exist answers False when its own query fails, so the insert is still attempted
    ''' then.
    ''' </summary>
    Private Function HD_add(ByVal LS_HD_Table As _LS_HD_Table, ByVal LS_HD_KBXS_Table As _LS_HD_KBXS_Table) As Boolean
        LS_HD_Table.mc = LS_HD_Table.mc.Trim
        If LS_HD_Table.mc = "" Then
            MessageBox.Show("活动名称不能为空，增加失败！")
            Return False
        End If
        If Check_hdmc_Exist(LS_HD_Table.mc) = True Then
            MessageBox.Show("此活动名称已经在活动有使用了，不可以再次使用！")
            Return False
        End If


        Try

            CNmain.BeginTransaction()
            Strsql = "insert into 零售活动 (参加顺序,活动类型,活动名称,活动详情,起始时间,终止时间,活动范围,活动要求,满足金额,满足商品编号,满足颜色,满足尺码,满足数量,活动金额,活动折扣,活动商品编号,活动颜色,活动尺码,活动数量,商品类别) "
            Strsql = Strsql & " values ("
            ' Get_max_sort_no runs its query inside the open transaction and uses its own local
            ' query string, so the statement being built here stays intact.
            Strsql = Strsql & "" & Get_max_sort_no()
            Strsql = Strsql & ",'" & LS_HD_Table.HDType & "'"
            Strsql = Strsql & ",'" & Sql_Str(LS_HD_Table.mc) & "'"
            Strsql = Strsql & ",'" & Sql_Str(LS_HD_Table.bz) & "'"
            ' Dates are written as quoted text in the OC_format_DateTime layout.
            Strsql = Strsql & ",'" & LS_HD_Table.StartTime.ToString(OC_format_DateTime) & "'"
            Strsql = Strsql & ",'" & LS_HD_Table.EndTime.ToString(OC_format_DateTime) & "'"
            Strsql = Strsql & ",'" & Sql_Str(LS_HD_Table.HdStoreName) & "'"
            Strsql = Strsql & "," & LS_HD_Table.HDYQ

            Strsql = Strsql & "," & LS_HD_Table.SaleJe
            Strsql = Strsql & ",'" & Sql_Str(LS_HD_Table.Salespbh) & "'"
            Strsql = Strsql & ",'" & Sql_Str(LS_HD_Table.Salespys) & "'"
            Strsql = Strsql & ",'" & Sql_Str(LS_HD_Table.Salespcm) & "'"
            Strsql = Strsql & "," & LS_HD_Table.Salespsl
            Strsql = Strsql & "," & LS_HD_Table.HdJe
            Strsql = Strsql & "," & LS_HD_Table.Hdzk
            Strsql = Strsql & ",'" & Sql_Str(LS_HD_Table.HDspbh) & "'"
            Strsql = Strsql & ",'" & Sql_Str(LS_HD_Table.HDspys) & "'"
            Strsql = Strsql & ",'" & Sql_Str(LS_HD_Table.HDspcm) & "'"
            Strsql = Strsql & "," & LS_HD_Table.HDspsl
            Strsql = Strsql & ",'" & Sql_Str(LS_HD_Table.Splb) & "'"

            Strsql = Strsql & " )"
            CNmain.RunSql(Strsql)
            ' A structure is never Nothing, so whether detail rows are written depends on HDspbh
            ' alone.
            If IsNothing(LS_HD_KBXS_Table) = False And IsNothing(LS_HD_KBXS_Table.HDspbh) = False Then
                For i = 0 To LS_HD_KBXS_Table.HDspbh.GetUpperBound(0)
                    Strsql = "insert into 零售活动_捆绑销售 (活动名称,活动商品编号,活动颜色,活动尺码,活动数量,活动单价,活动折扣) "
                    Strsql = Strsql & " values ("
                    Strsql = Strsql & "'" & Sql_Str(LS_HD_KBXS_Table.mc) & "'"
                    Strsql = Strsql & ",'" & Sql_Str(LS_HD_KBXS_Table.HDspbh(i)) & "'"
                    Strsql = Strsql & ",'" & Sql_Str(LS_HD_KBXS_Table.HDspys(i)) & "'"
                    Strsql = Strsql & ",'" & Sql_Str(LS_HD_KBXS_Table.HDspcm(i)) & "'"
                    Strsql = Strsql & "," & LS_HD_KBXS_Table.HDspsl(i)
                    Strsql = Strsql & "," & LS_HD_KBXS_Table.HDspdj(i)
                    Strsql = Strsql & "," & LS_HD_KBXS_Table.HDspzk(i)
                    Strsql = Strsql & " )"
                    CNmain.RunSql(Strsql)
                Next

            End If
            CNmain.Commit()
            Return True
        Catch ex As Exception
            CNmain.Rollback()
            MessageBox.Show("增加活动失败！" + vbCrLf + ex.Message)
            Return False

        End Try

    End Function
    ''' <summary>
    ''' True when any promotion of any type already uses this name; on a query error it shows a
    ''' message and returns False.
    ''' </summary>
    Public Function Check_hdmc_Exist(ByVal mc As String) As Boolean
        Dim rs As OleDb.OleDbDataReader = Nothing
        Strsql = "select * from 零售活动 where   活动名称='" & Sql_Str(mc) & "'"
        Try
            CNmain.RunSql(Strsql, rs)
            Check_hdmc_Exist = rs.HasRows


        Catch ex As Exception
            MessageBox.Show("检测活动名称是否存在的操作失败！" + vbCrLf + ex.Message)
            Return False

        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Removes the header rows and the detail lines with this name in two separate statements; it
    ''' returns True even when nothing matched.
    ''' </summary>
    Public Function Del_hdmc(ByVal mc As String) As Boolean

        Try

            Strsql = "delete * from 零售活动 where   活动名称='" & Sql_Str(mc) & "'"
            CNmain.RunSql(Strsql)

            Strsql = "delete * from 零售活动_捆绑销售 where   活动名称='" & Sql_Str(mc) & "'"
            CNmain.RunSql(Strsql)
            Return True

        Catch ex As Exception
            MessageBox.Show("删除活动名称失败！" + vbCrLf + ex.Message)
            Return False

        End Try

    End Function
    ''' <summary>
    ''' One MJJE promotion: spending SaleJe on goods of the listed categories (Salesplb, read by
    ''' Check_Splb) earns DecJe off, per whole multiple of SaleJe when Bs_Flag is set; OnlyHY_Flag
    ''' requires Fqt.lbhykh to be filled. HDYQ holds an _HD_Yq value and HdStoreName the
    ''' colon-delimited store list.
    ''' </summary>
    Public Structure _HD_MJJE
        Dim mc As String
        Dim bz As String
        Dim StartTime As Date
        Dim EndTime As Date
        Dim HdStoreName As String
        Dim HDYQ As Long

        Dim SaleJe As Decimal
        Dim DecJe As Decimal
        Dim Salesplb As String
        Dim Bs_Flag As Boolean
        Dim OnlyHY_Flag As Boolean
    End Structure
    ''' <summary>
    ''' One MJZK promotion: SaleJe is stored in 满足金额 and HDZK in 活动折扣.
    ''' </summary>
    Public Structure _HD_MJZK
        Dim mc As String
        Dim bz As String
        Dim StartTime As Date
        Dim EndTime As Date
        Dim HdStoreName As String
        Dim HDYQ As Long

        Dim SaleJe As Decimal
        Dim HDZK As Decimal
    End Structure

    ''' <summary>
    ''' One GSPZSP promotion: SaleSPsl units of the qualifying item grant HDspsl units of the gift
    ''' item.
    ''' </summary>
    Public Structure _HD_GSPZSP
        Dim mc As String
        Dim bz As String
        Dim StartTime As Date
        Dim EndTime As Date
        Dim HdStoreName As String
        Dim HDYQ As Long

        Dim SaleSPbh As String
        Dim SaleSPYs As String
        Dim SaleSPCm As String
        Dim SaleSPsl As Decimal
        Dim HDspbh As String
        Dim HDspYs As String
        Dim HDspCm As String
        Dim HDspsl As Decimal
    End Structure
    ''' <summary>
    ''' One KBXS promotion; the six line arrays are parallel, so index i in each describes the same
    ''' bundle line, and they are Nothing when the promotion has no lines.
    ''' </summary>
    Public Structure _HD_KBXS
        Dim mc As String
        Dim bz As String
        Dim StartTime As Date
        Dim EndTime As Date
        Dim HdStoreName As String
        Dim HDYQ As Long

        Dim HDhjje As Decimal
        Dim HDhjsl As Decimal
        Dim HDspbh() As String
        Dim HDspys() As String
        Dim HDspcm() As String
        Dim HDspsl() As Decimal
        Dim HDspdj() As Decimal
        Dim HDspzk() As Decimal
    End Structure
    ''' <summary>
    ''' GDZHXS promotion with the same layout as _HD_KBXS; BH holds the value stored in 活动名称.
    ''' </summary>
    Public Structure _HD_GDZHXS
        Dim BH As String
        Dim bz As String
        Dim StartTime As Date
        Dim EndTime As Date
        Dim HdStoreName As String
        Dim HDYQ As Long

        Dim HDhjje As Decimal
        Dim HDhjsl As Decimal
        Dim HDspbh() As String
        Dim HDspys() As String
        Dim HDspcm() As String
        Dim HDspsl() As Decimal
        Dim HDspdj() As Decimal
        Dim HDspzk() As Decimal
    End Structure
    ''' <summary>
    ''' One RXSPZH promotion: HDsl units from any item in the parallel arrays HDspbh, HDspys and
    ''' HDspcm; HDdj and HDZK replace 单价 and 折扣 unless they are -1.
    ''' </summary>
    Public Structure _HD_RXSPZH
        Dim mc As String
        Dim bz As String
        Dim StartTime As Date
        Dim EndTime As Date
        Dim HdStoreName As String
        Dim HDYQ As Long
        Dim HDspzl As Decimal

        Dim HDdj As Decimal
        Dim HDZK As Decimal
        Dim HDsl As Decimal
        Dim HDspbh() As String
        Dim HDspys() As String
        Dim HDspcm() As String
    End Structure

    ''' <summary>
    ''' One DPZK promotion; HDspdj and HDspzk give, for each listed item at the same index, the
    ''' price and discount applied to matching rows.
    ''' </summary>
    Public Structure _HD_DPZK
        Dim mc As String
        Dim bz As String
        Dim StartTime As Date
        Dim EndTime As Date
        Dim HdStoreName As String
        Dim HDYQ As Long
        Dim HDspzl As Decimal

        Dim HDspbh() As String
        Dim HDspys() As String
        Dim HDspcm() As String

        Dim HDspdj() As Decimal
        Dim HDspzk() As Decimal
    End Structure

    Public Structure _HD_JQHG
        Dim mc As String
        Dim bz As String
        Dim StartTime As Date
        Dim EndTime As Date
        Dim HdStoreName As String
        Dim HDYQ As Long

        Dim SaleJe As Decimal
        Dim AddJe As Decimal
        Dim HDspbh As String
        Dim HDspys As String
        Dim HDspcm As String
        Dim HDspsl As Decimal
    End Structure
    ''' <summary>
    ''' Flat image of one 零售活动 row as HD_add writes it; each promotion type uses a different subset
    ''' of these columns and zeroes or blanks the rest.
    ''' </summary>
    Public Structure _LS_HD_Table
        Dim HDType As String
        Dim mc As String
        Dim bz As String
        Dim StartTime As Date
        Dim EndTime As Date
        Dim HdStoreName As String
        Dim HDYQ As Long

        Dim SaleJe As Decimal
        Dim Salespbh As String
        Dim Salespys As String
        Dim Salespcm As String
        Dim Salespsl As Decimal
        Dim HdJe As Decimal
        Dim Hdzk As Decimal
        Dim HDspbh As String
        Dim HDspys As String
        Dim HDspcm As String
        Dim HDspsl As Decimal
        Dim Splb As String

    End Structure
    ''' <summary>
    ''' Detail lines for 零售活动_捆绑销售; mc is written into 活动名称 of every line and the arrays are
    ''' parallel.
    ''' </summary>
    Public Structure _LS_HD_KBXS_Table
        Dim mc As String
        Dim HDspbh() As String
        Dim HDspys() As String
        Dim HDspcm() As String
        Dim HDspsl() As Decimal
        Dim HDspdj() As Decimal
        Dim HDspzk() As Decimal
    End Structure

    ''' <summary>
    ''' Working record for one bundle line in CheckHD_KBXS: HjSL is the quantity gathered so far,
    ''' and DGVRowNum and UseSL list, at the same index, each grid row used and how much of it.
    ''' </summary>
    Public Structure _DGVSPinfo
        Dim HjSL As Decimal
        Dim DGVRowNum() As Integer
        Dim UseSL() As Decimal
    End Structure
    ''' <summary>
    ''' Stored in 活动要求; CheckHD_ZB compares the raw values 1 and 2 rather than these names.
    ''' </summary>
    Public Enum _HD_Yq
        NoYq = 0
        NoSampTypeHd = 1
        NoAllHd = 2

    End Enum
    ''' <summary>
    ''' Display text for an 活动要求 value; any value outside the three members gives an empty string.
    ''' </summary>
    Public Function Get_HdYq_Text(ByVal hdyq As Integer) As String

        Select Case hdyq
            Case _HD_Yq.NoYq
                Get_HdYq_Text = "无限制"

            Case _HD_Yq.NoSampTypeHd
                Get_HdYq_Text = "不能与相同类型的活动同时参加"

            Case _HD_Yq.NoAllHd
                Get_HdYq_Text = "不能与任何活动同时参加"

            Case Else
                Get_HdYq_Text = ""

        End Select


    End Function
    ''' <summary>
    ''' Names of the promotions of one type that are active now and whose range contains the current
    ''' store name as a substring, in database order. Nothing is returned both when no row matches
    ''' and when every row is outside its time window.
    ''' </summary>
    Public Function Get_ALL_HDMc(ByVal hdtype As String) As String()
        Dim rs As OleDb.OleDbDataReader = Nothing
        Dim Ret_all() As String = Nothing
        Dim n As Integer = -1
        Dim Strsql As String = ""
        Try
            Strsql = ""
            Strsql = "select * from 零售活动 where 活动类型='" & Sql_Str(hdtype) & "'  "
            Strsql = Strsql & " and (活动范围 like '%所有门店%' or 活动范围 like '%" & OC_Curr_StoreName & "%')"

            CNmain.RunSql(Strsql, rs)
            If rs.HasRows = False Then Return Nothing
            Do While rs.Read
                If CDate(rs("起始时间")) > Now() Or CDate(rs("终止时间")) < Now() Then
                    Continue Do
                End If

                n += 1

                ReDim Preserve Ret_all(n)
                Ret_all(n) = rs("活动名称").ToString
            Loop
            Return Ret_all

        Catch ex As Exception
            MessageBox.Show("读取活动清单失败" & vbCrLf + ex.Message)
            Return Nothing
        Finally
            If Not IsNothing(rs) Then
                rs.Close()
            End If

        End Try

    End Function
    ''' <summary>
    ''' A category list containing 所有商品 anywhere accepts every category; otherwise the category must
    ''' appear wrapped in colons, so ":A:B:" accepts "B" but not "C". IndexOf here is a
    ''' case-sensitive culture comparison, unaffected by Option Compare Text.
    ''' </summary>
    Public Function Check_Splb(ByVal ALL_Use_Lb As String, ByVal Check_Lb As String) As Boolean
        If ALL_Use_Lb.IndexOf("所有商品") >= 0 Then
            Return True
        End If
        If ALL_Use_Lb.IndexOf(":" & Check_Lb & ":") >= 0 Then
            Return True
        End If
        Return False

    End Function

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal: a'b becomes
    ''' a''b.
    ''' </summary>
    Private Function Sql_Str(ByVal s As String) As String
        Return Replace(s, "'", "''")
    End Function

End Module
End Namespace
