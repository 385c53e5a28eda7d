' Edits one retail promotion record of one of three types, chosen by the type string passed to
' Load_HD. Load_HD must run before the form is shown: it stores the record name and type, resets
' every control through Clear_Val (which also rebuilds the category grid), and calls the loader
' for that type, which sets panel layout and fills the fields. The save button sends Cur_HDType to
' the matching Save_* function. That function validates through its Check_* partner, builds a new
' record from the controls, deletes the old record by Cur_HDName, adds the new one, and re-adds
' the old one if the add fails. Product-category choices travel between the grid and the record as
' a "::"-delimited string.
Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyHD.Mdl_零售活动
Public Class frmqt_hd_input
    ''' <summary>
    ''' Name of the record being edited. Empty means a new record, so the Save_* functions skip the
    ''' delete step. Only Load_HD sets it.
    ''' </summary>
    Dim Cur_HDName As String = ""
    ''' <summary>
    ''' Chooses which load and save branch runs, and is also used as the window title. btnsave_Click
    ''' depends on it, so Load_HD must be called first.
    ''' </summary>
    Dim Cur_HDType As String
    ''' <summary>
    ''' Used to look up a product name from a product number. An empty name is treated by
    ''' Check_HD_GSPZSP as a product that does not exist.
    ''' </summary>
    Dim SP As New Class_SP

    Public Sub New()
        InitializeComponent()
        SetIcon(Me)
    End Sub

    ''' <summary>
    ''' 清空控件的值
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Clear_Val()
        txthdmc.Text = ""
        txthdxq.Text = ""
        DTPrq1.Value = Get_CurToday_DateAndTime000000()
        DTPrq2.Value = Get_CurToday_DateAndTime235959()
        ' Default restriction option, which each Save_* function maps back to HDYQ 0.
        opthdyq_noyq.Checked = True

        txtmzje.Text = ""
        lbmzspbh.Text = ""
        lbmzspys.Text = ""
        lbmzspcm.Text = ""
        lbmzspinfo.Text = ""
        txtmzspsl.Text = ""

        txthdje.Text = ""
        txthdzk.Text = ""
        lbhdspbh.Text = ""
        lbhdspys.Text = ""
        lbhdspcm.Text = ""
        lbhdspinfo.Text = ""
        txthdspsl.Text = ""

        ' The store selector is reset and then preset to the "所有门店" entry. Load_StoreName
        ' overwrites this when an existing record is loaded.
        Uc_Select_StoreName1.Init_Val(True, False)
        Uc_Select_StoreName1.DgvStoreName_Set_StoreName_select("所有门店")

        '初始化表格
        Fill_All_Splb()
    End Sub

#Region "加载活动"
    ''' <summary>
    ''' 加载活动
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Load_HD(ByVal HDtype As String, ByVal HDname As String) As Boolean
        ' Name and type are stored before Clear_Val because the save path reads them later. If the
        ' type matches no case below, the function returns its default value, False.
        Cur_HDName = HDname
        Cur_HDType = HDtype

        ' Clear_Val runs first, so each loader only has to override fields. Because it rebuilds
        ' the category grid, any ticks left from an earlier load are lost.
        Clear_Val()

        Me.Text = Cur_HDType
        LBmain.Text = Cur_HDType

        ' Option Compare Text makes this string Select Case compare without regard to case.
        Select Case Cur_HDType
            Case Mdl_全局变量.LSHD.MJJE
                Load_HD = Load_HD_MJJE(HDname)
            Case Mdl_全局变量.LSHD.MJZK
                Load_HD = Load_HD_MJZK(HDname)
            Case Mdl_全局变量.LSHD.GSPZSP
                Load_HD = Load_HD_GSPZSP(HDname)

        End Select
    End Function
#End Region

#Region "满减金额"
    ''' <summary>
    ''' 加载   满减金额  活动
    ''' </summary>
    ''' <param name="hdmc"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Load_HD_MJJE(ByVal hdmc As String) As Boolean
        Try
            lbmzje.Text = "满足金额:"
            lbhdje.Text = "减免金额:"

            ' Panel visibility is set even for a new record, so the layout always matches the
            ' type. This type shows the category list and the Bs checkbox panel.
            panmzsp.Visible = False
            panhdzk.Visible = False
            panhdsp.Visible = False

            Pansplb.Visible = True
            Panhdyq.Visible = False
            Panbs.Visible = True

            lbdpzk.Visible = False
            lbmjje.Visible = True
            chkonlyhy.Visible = True

            ' An empty name means a new activity: the layout is prepared, the fields keep their
            ' Clear_Val defaults, and the load reports success.
            If hdmc = "" Then
                Return True
            End If

            ' Only element 0 is used. An empty array would throw on hdpz(0), and the Catch below
            ' reports that as a read failure.
            Dim hdpz As _HD_MJJE() = HD_MJJE_Read_ALL(hdmc)

            If IsNothing(hdpz) Then
                MessageBox.Show("读取活动详情失败！")
                Return False
            End If

            txthdmc.Text = hdpz(0).mc
            txthdxq.Text = hdpz(0).bz

            DTPrq1.Value = hdpz(0).StartTime
            DTPrq2.Value = hdpz(0).EndTime
            ' HDYQ 0, 1 and 2 select the three radio buttons. Any other value leaves the Clear_Val
            ' default, option 0, checked.
            Select Case hdpz(0).HDYQ
                Case 0
                    opthdyq_noyq.Checked = True
                Case 1
                    opthdyq_NoSampTypeHd.Checked = True
                Case 2
                    opthdyq_NoAllHd.Checked = True
            End Select

            txtmzje.Text = hdpz(0).SaleJe.ToString(LOA_Str_dj_xsd)
            txthdje.Text = hdpz(0).DecJe.ToString(LOA_Str_dj_xsd)

            chkhdmjje_bs.Checked = hdpz(0).Bs_Flag
            chkonlyhy.Checked = hdpz(0).OnlyHY_Flag
            Load_StoreName(hdpz(0).HdStoreName)

            ' If the stored category string matches the "所有商品" marker, the all-categories option
            ' is chosen. Otherwise each grid row is ticked or cleared according to its own
            ' category name.
            If Check_Splb(hdpz(0).Salesplb, "所有商品") Then
                OptAll.Checked = True
            Else
                Optsplb.Checked = True
                For Each Dgvr As DataGridViewRow In dgv.Rows
                    ' The grid rows being tested here were rebuilt by Fill_All_Splb inside
                    ' Clear_Val.
                    Dgvr.Cells("参加").Value = IIf(Check_Splb(hdpz(0).Salesplb, Dgvr.Cells("商品类别").Value.ToString), "√", "□")
                Next
            End If

            Load_HD_MJJE = True
        Catch ex As Exception
            MessageBox.Show("读取活动详情失败！")
            Load_HD_MJJE = False
        End Try
    End Function

    ''' <summary>
    ''' Checks run in order, and the first failure shows its message and returns False. Both amounts
    ''' may be 0, but the reduction must be strictly below the threshold. For example, 100/100
    ''' fails, 100/99.5 passes, and 0/0 fails because 0 &gt;= 0.
    ''' </summary>
    Private Function Check_HD_MJJE() As Boolean
        If txthdmc.Text = "" Then
            MessageBox.Show("请先录入【活动名称】！")
            Return False
        End If

        If Not IsNumeric(txtmzje.Text) Then
            MessageBox.Show("请先录入【满足金额】！")
            Return False
        End If
        ' IsNumeric is tested first, so CDec here cannot throw on text that is not a number.
        If CDec(txtmzje.Text) < 0 Then
            MessageBox.Show("【满足金额】不能小于0！")
            Return False
        End If

        If Not IsNumeric(txthdje.Text) Then
            MessageBox.Show("请先录入【减免金额】！")
            Return False
        End If
        If CDec(txthdje.Text) < 0 Then
            MessageBox.Show("【减免金额】不能小于0！")
            Return False
        End If
        If CDec(txthdje.Text) >= CDec(txtmzje.Text) Then
            MessageBox.Show("【减免金额】要求小于【满足金额】！")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' 保存    满减金额  活动
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Save_HD_MJJE() As Boolean
        Try
            ' Validation happens before anything is deleted, so a rejected form leaves the stored
            ' record untouched.
            If Check_HD_MJJE() = False Then
                Return False
            End If
            Dim hdpz As New _HD_MJJE()
            hdpz.mc = txthdmc.Text
            hdpz.bz = txthdxq.Text
            hdpz.StartTime = DTPrq1.Value
            hdpz.EndTime = DTPrq2.Value
            hdpz.HdStoreName = Save_StoreName()

            ' These three tests are independent. With radio buttons only one is checked. If none
            ' were checked, HDYQ would keep the default for its type.
            If opthdyq_noyq.Checked = True Then
                hdpz.HDYQ = 0
            End If
            If opthdyq_NoSampTypeHd.Checked = True Then
                hdpz.HDYQ = 1
            End If
            If opthdyq_NoAllHd.Checked = True Then
                hdpz.HDYQ = 2
            End If
            hdpz.SaleJe = CDec(txtmzje.Text)
            hdpz.Bs_Flag = chkhdmjje_bs.Checked
            hdpz.OnlyHY_Flag = chkonlyhy.Checked

            hdpz.DecJe = CDec(txthdje.Text)
            If hdpz.DecJe > hdpz.SaleJe Then
                MessageBox.Show("减免金额不能大于销售金额！")
                Return False
            End If


            '先删除
            Dim Old_hdpz As _HD_MJJE() = Nothing
            ' The old record is read before deletion so it can be restored if the add fails. If
            ' Del_hdmc reports failure, the save stops before adding. Deletion uses Cur_HDName
            ' while the new record uses txthdmc, so editing the name replaces the old record under
            ' the new name.
            If Cur_HDName <> "" Then
                Old_hdpz = HD_MJJE_Read_ALL(Cur_HDName)
                If Not Del_hdmc(Cur_HDName) Then
                    Return False
                End If
            End If

            '再添加
            hdpz.Salesplb = Creat_Splb_String()

            ' Salesplb was filled from the grid just before this call. On failure, only the first
            ' element of the old array is re-added, matching the loader's use of hdpz(0).
            If Not HD_mjje_Add(hdpz) Then
                If Old_hdpz IsNot Nothing AndAlso Old_hdpz.Length > 0 Then HD_mjje_Add(Old_hdpz(0))
                Return False
            End If

            Return True
        Catch ex As Exception
            MessageBox.Show("保存活动失败！")
            Return False
        End Try
    End Function
#End Region

#Region "满减折扣"
    ''' <summary>
    ''' 加载   满减折扣  活动
    ''' </summary>
    ''' <param name="hdmc"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Load_HD_MJZK(ByVal hdmc As String) As Boolean
        Try
            ' This type shows the discount panel and hides the purchase-product, reduction-amount
            ' and gift panels.
            lbmzje.Text = "满足金额:"
            lbhdzk.Text = "折扣:"

            panmzsp.Visible = False
            panhdje.Visible = False
            panhdsp.Visible = False

            If hdmc = "" Then
                Return True
            End If

            Dim hdpz As _HD_MJZK() = HD_MJZK_Read_ALL(hdmc)

            If hdpz Is Nothing Then
                MessageBox.Show("读取活动详情失败！")
                Return False
            End If

            txthdmc.Text = hdpz(0).mc
            txthdxq.Text = hdpz(0).bz

            DTPrq1.Value = hdpz(0).StartTime
            DTPrq2.Value = hdpz(0).EndTime
            Select Case hdpz(0).HDYQ
                Case 0
                    opthdyq_noyq.Checked = True
                Case 1
                    opthdyq_NoSampTypeHd.Checked = True
                Case 2
                    opthdyq_NoAllHd.Checked = True
            End Select

            txtmzje.Text = hdpz(0).SaleJe.ToString(LOA_Str_dj_xsd)
            ' The discount uses the same format string as the amounts.
            txthdzk.Text = hdpz(0).HDZK.ToString(LOA_Str_dj_xsd)
            Load_StoreName(hdpz(0).HdStoreName)

            Load_HD_MJZK = True
        Catch ex As Exception
            MessageBox.Show("读取活动详情失败！")
            Load_HD_MJZK = False
        End Try
    End Function

    Private Function Check_HD_MJZK() As Boolean
        If txthdmc.Text = "" Then
            MessageBox.Show("请先录入【活动名称】！")
            Return False
        End If

        If Not IsNumeric(txtmzje.Text) Then
            MessageBox.Show("请先录入【满足金额】！")
            Return False
        End If
        If CDec(txtmzje.Text) < 0 Then
            MessageBox.Show("【满足金额】不能小于0！")
            Return False
        End If

        If Not IsNumeric(txthdzk.Text) Then
            MessageBox.Show("请先录入【折扣】！")
            Return False
        End If
        ' The discount must lie between 0 and 1 inclusive. For example, 0.85 passes and 85 is
        ' rejected.
        If CDec(txthdzk.Text) < 0 Or CDec(txthdzk.Text) > 1 Then
            MessageBox.Show("【折扣】要求不能小于0，不能大于1！")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' 保存   满减折扣  活动
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Save_HD_MJZK() As Boolean
        Try
            If Check_HD_MJZK() = False Then
                Return False
            End If
            Dim hdpz As New _HD_MJZK()
            hdpz.mc = txthdmc.Text
            hdpz.bz = txthdxq.Text
            hdpz.StartTime = DTPrq1.Value
            hdpz.EndTime = DTPrq2.Value
            hdpz.HdStoreName = Save_StoreName()

            If opthdyq_noyq.Checked = True Then
                hdpz.HDYQ = 0
            End If
            If opthdyq_NoSampTypeHd.Checked = True Then
                hdpz.HDYQ = 1
            End If
            If opthdyq_NoAllHd.Checked = True Then
                hdpz.HDYQ = 2
            End If

            hdpz.SaleJe = CDec(txtmzje.Text)
            ' No category string is stored for this type; Creat_Splb_String is not called here.
            hdpz.HDZK = CDec(txthdzk.Text)

            '先删除
            Dim Old_hdpz As _HD_MJZK() = Nothing
            If Cur_HDName <> "" Then
                Old_hdpz = HD_MJZK_Read_ALL(Cur_HDName)
                If Not Del_hdmc(Cur_HDName) Then
                    Return False
                End If
            End If

            If Not HD_MJZK_Add(hdpz) Then
                If Old_hdpz IsNot Nothing AndAlso Old_hdpz.Length > 0 Then HD_MJZK_Add(Old_hdpz(0))
                Return False
            End If

            Return True
        Catch ex As Exception
            MessageBox.Show("保存活动失败！")
            Return False
        End Try
    End Function
#End Region

#Region "购物赠送商品"

    ''' <summary>
    ''' 加载  购物赠送商品  活动
    ''' </summary>
    ''' <param name="hdmc"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Load_HD_GSPZSP(ByVal hdmc As String) As Boolean
        Try
            ' This type relabels the two product panels as "buy this" and "get this free", and
            ' hides both amount panels.
            panmzje.Visible = False
            lbmztext.Text = "购买商品:"
            lbmzspsl.Text = "购买数量:"

            panhdje.Visible = False
            panhdzk.Visible = False
            lbhdtext.Text = "赠送商品:"
            lbhdspsl.Text = "赠送数量:"


            lbdpzk.Visible = True
            lbmjje.Visible = False


            If hdmc = "" Then
                Return True
            End If

            Dim hdpz As _HD_GSPZSP() = HD_GSPZSP_Read_ALL(hdmc)
            If IsNothing(hdpz) Then
                MessageBox.Show("读取活动详情失败！")
                Return False
            End If

            txthdmc.Text = hdpz(0).mc
            txthdxq.Text = hdpz(0).bz
            DTPrq1.Value = hdpz(0).StartTime
            DTPrq2.Value = hdpz(0).EndTime
            Select Case hdpz(0).HDYQ
                Case 0
                    opthdyq_noyq.Checked = True
                Case 1
                    opthdyq_NoSampTypeHd.Checked = True
                Case 2
                    opthdyq_NoAllHd.Checked = True
            End Select

            ' Number, Ys and Cm are copied from the record, but the name label is refreshed
            ' through SP. If a product no longer resolves, its info label stays empty, and
            ' Check_HD_GSPZSP blocks saving until the product is chosen again.
            lbmzspbh.Text = hdpz(0).SaleSPbh
            lbmzspys.Text = hdpz(0).SaleSPYs
            lbmzspcm.Text = hdpz(0).SaleSPCm
            lbmzspinfo.Text = SP.Get_Spmc_From_SPbh(lbmzspbh.Text)
            ' Quantities are formatted with OC_format_Num.
            txtmzspsl.Text = hdpz(0).SaleSPsl.ToString(OC_format_Num)

            lbhdspbh.Text = hdpz(0).HDspbh
            lbhdspys.Text = hdpz(0).HDspYs
            lbhdspcm.Text = hdpz(0).HDspCm
            lbhdspinfo.Text = SP.Get_Spmc_From_SPbh(lbhdspbh.Text)
            txthdspsl.Text = hdpz(0).HDspsl.ToString(OC_format_Num)

            Load_StoreName(hdpz(0).HdStoreName)

            Load_HD_GSPZSP = True
        Catch ex As Exception
            MessageBox.Show("读取活动详情失败！")
            Load_HD_GSPZSP = False
        End Try
    End Function

    Private Function Check_HD_GSPZSP() As Boolean
        If txthdmc.Text = "" Then
            MessageBox.Show("请先录入【活动名称】！")
            Return False
        End If

        ' A product counts as chosen only if its number label is filled and the name lookup
        ' returned text.
        If lbmzspbh.Text = "" Then
            MessageBox.Show("请先选择【购买商品】！")
            Return False
        End If
        If lbmzspinfo.Text = "" Then
            MessageBox.Show("【购买商品】不存在，请重新选择！")
            Return False
        End If

        If Not IsNumeric(txtmzspsl.Text) Then
            MessageBox.Show("请先录入【购买商品的数量】！")
            Return False
        End If
        ' Quantities must be strictly positive: 0 is rejected here, although the amount checks for
        ' the other types allow 0.
        If CDec(txtmzspsl.Text) <= 0 Then
            MessageBox.Show("【购买商品的数量】要求大于0！")
            Return False
        End If

        If lbhdspbh.Text = "" Then
            MessageBox.Show("请先选择【赠送商品】！")
            Return False
        End If
        If lbhdspinfo.Text = "" Then
            MessageBox.Show("【赠送商品】不存在，请重新选择！")
            Return False
        End If

        If Not IsNumeric(txthdspsl.Text) Then
            MessageBox.Show("请先录入【赠送商品的数量】！")
            Return False
        End If
        If CDec(txthdspsl.Text) <= 0 Then
            MessageBox.Show("【赠送商品的数量】要求大于0！")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' 保存   购物赠送商品  活动
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Save_HD_GSPZSP() As Boolean
        Try
            If Check_HD_GSPZSP() = False Then
                Return False
            End If
            Dim hdpz As New _HD_GSPZSP()
            hdpz.mc = txthdmc.Text
            hdpz.bz = txthdxq.Text
            hdpz.StartTime = DTPrq1.Value
            hdpz.EndTime = DTPrq2.Value
            hdpz.HdStoreName = Save_StoreName()

            If opthdyq_noyq.Checked = True Then
                hdpz.HDYQ = 0
            End If
            If opthdyq_NoSampTypeHd.Checked = True Then
                hdpz.HDYQ = 1
            End If
            If opthdyq_NoAllHd.Checked = True Then
                hdpz.HDYQ = 2
            End If


            hdpz.SaleSPbh = lbmzspbh.Text
            hdpz.SaleSPYs = lbmzspys.Text
            hdpz.SaleSPCm = lbmzspcm.Text
            ' Both CDec calls are safe because Check_HD_GSPZSP already confirmed the quantities
            ' are numeric.
            hdpz.SaleSPsl = CDec(txtmzspsl.Text)

            hdpz.HDspbh = lbhdspbh.Text
            hdpz.HDspYs = lbhdspys.Text
            hdpz.HDspCm = lbhdspcm.Text
            hdpz.HDspsl = CDec(txthdspsl.Text)

            '先删除
            Dim Old_hdpz As _HD_GSPZSP() = Nothing
            ' Same delete-then-add pattern as Save_HD_MJJE, keeping the old record for
            ' restoration.
            If Cur_HDName <> "" Then
                Old_hdpz = HD_GSPZSP_Read_ALL(Cur_HDName)
                If Not Del_hdmc(Cur_HDName) Then
                    Return False
                End If
            End If


            '再添加
            If Not HD_GSPZSP_Add(hdpz) Then
                If Old_hdpz IsNot Nothing AndAlso Old_hdpz.Length > 0 Then HD_GSPZSP_Add(Old_hdpz(0))
                Return False
            End If

            Return True
        Catch ex As Exception
            MessageBox.Show("保存活动失败！")
            Return False
        End Try
    End Function
#End Region

#Region "店铺范围信息栏！"
    ''' <summary>
    ''' 保存店铺范围选项信息
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Save_StoreName() As String
        ' The user control turns the store selection into a string. Load_StoreName passes that
        ' string back to restore the selection.
        Return Uc_Select_StoreName1.Get_Select_StoreName_To_Str
    End Function

    ''' <summary>
    ''' 重新读取店铺选项信息！
    ''' </summary>
    ''' <param name="HDStoreName"></param>
    ''' <remarks></remarks>
    Private Sub Load_StoreName(ByVal HDStoreName As String)
        Uc_Select_StoreName1.DgvStoreName_Set_StoreName_select(HDStoreName)
    End Sub
#End Region

#Region "保存按钮！"
    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        ' Cancel tells the caller nothing was saved. The DialogResult is set whether or not the
        ' form is modal.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        ' A failed save leaves the form open so the user can correct input. Only a successful save
        ' sets OK. If Cur_HDType matches no case, the result is OK without any save.
        Select Case Cur_HDType
            Case Mdl_全局变量.LSHD.MJJE
                If Not Save_HD_MJJE() Then Exit Sub
            Case Mdl_全局变量.LSHD.MJZK
                If Not Save_HD_MJZK() Then Exit Sub
            Case Mdl_全局变量.LSHD.GSPZSP
                If Not Save_HD_GSPZSP() Then Exit Sub
        End Select
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
#End Region

#Region "查询商品编号"
    ''' <summary>
    ''' 选择商品
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnSelect_spbh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_sp1.Click, BtnSelect_sp2.Click
        ' Opens the shared product selector for a single choice. Nothing means no product was
        ' chosen, and the labels are left as they were.
        Dim R() As Mdl_全局变量._Ret_Input_Val = Mdl_业务单据表格.Spbh_BtnSelect(Cur_HDType, "", "表格", "单选", "增加", "", "", True, _
                                False, _
                                False, False, False)
        If R Is Nothing Then Exit Sub

        Dim Lbspbh As Label = Nothing, Lbspys As Label = Nothing, Lbspcm As Label = Nothing, Lbspmc As Label = Nothing
        ' The button name decides which side is filled: BtnSelect_sp2 fills the purchase product
        ' and BtnSelect_sp1 fills the gift product. Both sides are upper-cased, so the comparison
        ' ignores case.
        Select Case CType(sender, Button).Name.ToUpper
            Case "BtnSelect_sp2".ToUpper
                Lbspbh = lbmzspbh
                Lbspys = lbmzspys
                Lbspcm = lbmzspcm
                Lbspmc = lbmzspinfo
            Case "BtnSelect_sp1".ToUpper
                Lbspbh = lbhdspbh
                Lbspys = lbhdspys
                Lbspcm = lbhdspcm
                Lbspmc = lbhdspinfo
        End Select

        If R Is Nothing Then
            Lbspbh.Text = ""
            Lbspys.Text = ""
            Lbspcm.Text = ""
            Lbspmc.Text = ""
        Else
            ' Only the first returned row is used. The name label comes from the SP lookup, which
            ' is what Check_HD_GSPZSP later tests.
            Lbspbh.Text = R(0).spbh
            Lbspys.Text = R(0).Ys
            Lbspcm.Text = R(0).Cm
            Lbspmc.Text = SP.Get_Spmc_From_SPbh(Lbspbh.Text)
        End If
    End Sub
#End Region

#Region "文本框回车事件"
    ''' <summary>
    ''' 文本框回车事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txthdmc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txthdmc.KeyDown, txtmzje.KeyDown, txtmzspsl.KeyDown, txthdje.KeyDown, txthdzk.KeyDown, txthdspsl.KeyDown, txthdxq.KeyDown, DTPrq1.KeyDown, DTPrq2.KeyDown
        ' Enter moves focus forward in tab order, including controls in nested containers and
        ' wrapping at the end, so the form can be filled in from the keyboard.
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(CType(sender, Control), True, True, True, True)
        End If
    End Sub
#End Region

#Region "=======商品类别======="
    ''' <summary>
    ''' 按表格内容选则类别生成字符串
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Creat_Splb_String() As String
        ' Every entry is wrapped in "::". With categories A and B ticked the result is "::A::B::",
        ' with the all option it is "::所有商品::", and with nothing ticked it is "::".
        Dim R As String = "::"

        If OptAll.Checked = True Then
            R += "所有商品::"
        Else
            For Each Dgvr As DataGridViewRow In dgv.Rows
                ' Each cell was filled with "□" by Fill_All_Splb, so Value is not Nothing here.
                If Dgvr.Cells("参加").Value.ToString = "√" Then
                    R = R + Dgvr.Cells("商品类别").Value.ToString + "::"
                End If
            Next
        End If

        Return R
    End Function

    ''' <summary>
    ''' 初始化类别表格
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Fill_All_Splb()
        ' Builds one unticked row per entry in SysVal_Splb_name and binds the table to dgv through
        ' the helper class.
        Dim My_RD_DGV As New Class_SQLRD_DT_DGV
        Dim Dt As New DataTable
        Dt.Columns.Add("参加", GetType(String))
        Dt.Columns.Add("商品类别", GetType(String))

        Dim Dr As DataRow

        For I As Integer = 0 To SysVal_Splb_name.GetUpperBound(0)
            Dr = Dt.NewRow
            Dr("参加") = "□"
            Dr("商品类别") = SysVal_Splb_name(I)
            Dt.Rows.Add(Dr)
        Next

        Try
            dgv.DataSource = Nothing
            My_RD_DGV.T_Add_NO = False
            My_RD_DGV.T_Dgv = dgv
            My_RD_DGV.T_Dt = Dt
            My_RD_DGV.T_RowHeadersVisible = False
            My_RD_DGV.T_SQLreader = Nothing
            My_RD_DGV.T_Sumcol_hjcols = {}
            My_RD_DGV.T_Sumcol_Text = ""
            ' The table name combines the form name and the grid name.
            My_RD_DGV.T_table_Name = Me.Name + "." + dgv.Name
            My_RD_DGV.OC_Dt_To_Dgv()
            ' New records default to all categories. Load_HD_MJJE switches to Optsplb when the
            ' stored string lacks the all marker.
            OptAll.Checked = True

        Catch ex As Exception
            MsgBox("初始化表格失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking a "参加" cell toggles it between "□" and "√". Rows whose category starts with "【" are
    ''' headings and cannot be toggled.
    ''' </summary>
    Private Sub dgv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellClick '商品类别表格
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        If dgv.Columns(e.ColumnIndex).Name.ToString = "参加" Then
            '如果是标题便跳出
            If dgv.Rows(e.RowIndex).Cells("商品类别").Value.ToString.StartsWith("【") Then
                Exit Sub
            End If
            If dgv.Rows(e.RowIndex).Cells("参加").Value.ToString = "□" Then
                dgv.Rows(e.RowIndex).Cells("参加").Value = "√"
            Else
                dgv.Rows(e.RowIndex).Cells("参加").Value = "□"
            End If
        End If
    End Sub

    '全选所有商品
    Private Sub btnsale_selectallsplb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsale_selectallsplb.Click
        ' Ticks every non-heading row but leaves the radio buttons alone, so the ticks only affect
        ' the saved string while Optsplb is checked.
        For i As Integer = 0 To dgv.Rows.Count - 1
            If dgv.Rows(i).Cells("商品类别").Value.ToString.StartsWith("【") Then Continue For
            dgv.Rows(i).Cells("参加").Value = "√"
        Next
    End Sub
#End Region

End Class
