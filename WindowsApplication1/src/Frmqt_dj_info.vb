Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyInData.Mdl_导入数据

''' <summary>
''' 查看一张零售单(单头、商品明细、结算方式)。零售窗口打开时，可以对这张单按单退货:
''' 整单退货(所有未退完的商品)或退选中的商品(本次退货数)。
''' </summary>
Public Class Frmqt_dj_info
    ''' <summary>
    ''' Djbh, Hykh, Ywy and Th_Str come from the slip header in Load_Dj and are passed on to
    ''' frmqt.TH_Sou_Djbh by Do_Th.
    ''' </summary>
    Private Djbh As String = ""
    Private Hykh As String = ""
    Private Ywy As String = ""
    Private Th_Str As String = ""
    ''' <summary>
    ''' Dt holds the detail lines bound to DGV; the return buttons read 可退数量 and 本次退货数 from it.
    ''' </summary>
    Private Dt As New DataTable

    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
    End Sub

    '当前打开的零售窗口
    Private Function Get_Frmqt() As frmqt
        ' Returns the first open retail window that is not disposed, or Nothing when none is open.
        For Each f As Form In Application.OpenForms
            If TypeOf f Is frmqt AndAlso Not f.IsDisposed Then Return DirectCast(f, frmqt)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' 读取零售单
    ''' </summary>
    Public Sub Load_Dj(ByVal _Djbh As String)
        Djbh = _Djbh
        Dim Rd As OleDb.OleDbDataReader = Nothing
        Dim Info As New System.Text.StringBuilder
        Try
            CNmain.RunSql("select * from 零售总表 where 单据编号='" & Replace(Djbh, "'", "''") & "'", Rd)
            ' For a missing slip the grid is emptied and the return panel hidden.
            If Rd.HasRows = False Then
                lbinfo.Text = "单据:" & Djbh & " 不存在！"
                Dt = New DataTable
                DGV.DataSource = Dt
                Set_Th_Enabled(False)
                Exit Sub
            End If
            Rd.Read()
            ' A 退货 value of "退货" marks the slip itself as a return; such a slip gets 0 可退数量 and
            ' cannot be returned again.
            Th_Str = OC_DbFiledVal_Ret_StrVal(Rd("退货"))
            Hykh = OC_DbFiledVal_Ret_StrVal(Rd("会员卡号"))
            Ywy = OC_DbFiledVal_Ret_StrVal(Rd("业务员"))
            Info.Append("单据编号:").Append(Djbh).Append("    日期:").Append(CDate(Rd("日期")).ToString(OC_format_DateTime)).Append("    业务类型:").Append(Th_Str)
            Info.Append(vbCrLf).Append("仓库:").Append(OC_DbFiledVal_Ret_StrVal(Rd("仓库"))).Append("    会员卡号:").Append(Hykh).Append("    业务员:").Append(Ywy)
            Info.Append("    工号:").Append(OC_DbFiledVal_Ret_StrVal(Rd("工号"))).Append("    门店:").Append(OC_DbFiledVal_Ret_StrVal(Rd("门店名称"))).Append("    机器:").Append(OC_DbFiledVal_Ret_StrVal(Rd("机器编号")))
            Info.Append(vbCrLf).Append("合计数量:").Append(OC_DbFiledVal_Ret_DecimalVal(Rd("合计数量")).ToString(OC_format_Num))
            Info.Append("    合计金额:").Append(OC_DbFiledVal_Ret_DecimalVal(Rd("合计金额")).ToString(LOA_Str_dj_xsd))
            Info.Append("    客户给付:").Append(OC_DbFiledVal_Ret_DecimalVal(Rd("客户给付")).ToString(LOA_Str_dj_xsd))
            Info.Append("    找零:").Append(OC_DbFiledVal_Ret_DecimalVal(Rd("找零金额")).ToString(LOA_Str_dj_xsd))
            If OC_DbFiledVal_Ret_BooleanVal(Rd("欠款")) Then Info.Append("    (会员欠款，未结清)")
            Info.Append(vbCrLf).Append("单据备注:").Append(OC_DbFiledVal_Ret_StrVal(Rd("单据备注")))
            ' The reader is closed before Rd is reused for the next query; the Finally only closes
            ' the last one.
            Rd.Close()

            '结算方式
            CNmain.RunSql("select 结算方式,会员卡号,sum(金额) as je from 出入金记录 where 单据类型_单据编号='" & Replace(Djbh, "'", "''") & "' group by 结算方式,会员卡号", Rd)
            ' Rows are grouped by settlement method and card, so one method paid in two rows of 50
            ' and 20 shows once as 70, followed by the card number when there is one.
            Dim Js As New System.Text.StringBuilder
            While Rd.Read
                If Js.Length > 0 Then Js.Append("，")
                Js.Append(OC_DbFiledVal_Ret_StrVal(Rd("结算方式"))).Append(":").Append(OC_DbFiledVal_Ret_DecimalVal(Rd("je")).ToString(LOA_Str_dj_xsd))
                If OC_DbFiledVal_Ret_StrVal(Rd("会员卡号")) <> "" Then Js.Append("(").Append(OC_DbFiledVal_Ret_StrVal(Rd("会员卡号"))).Append(")")
            End While
            Rd.Close()
            Info.Append(vbCrLf).Append("结算方式:").Append(Js.ToString)
            lbinfo.Text = Info.ToString

            '商品明细
            Dt = New DataTable
            ' The table is built by hand: id as Integer, text columns as String, quantities and
            ' amounts as Decimal, so typed values in 本次退货数 are parsed as numbers and bad input
            ' raises DGV.DataError.
            For Each C As String In {"id", "商品编号", "商品名称", "颜色", "尺码", "活动名称", "活动类型"}
                Dt.Columns.Add(C, IIf(C = "id", GetType(Integer), GetType(String)))
            Next
            For Each C As String In {"数量", "单价", "折扣", "金额", "已退货数", "可退数量", "本次退货数"}
                Dt.Columns.Add(C, GetType(Decimal))
            Next
            CNmain.RunSql("select a.id,a.商品编号,b.商品名称,a.颜色,a.尺码,a.数量,a.单价,a.折扣,a.金额,a.已退货数,a.活动名称,a.活动类型 from 零售明细表 a left join 新商品信息 b on a.商品编号=b.商品编号 where a.单据编号='" & Replace(Djbh, "'", "''") & "' order by a.id", Rd)
            While Rd.Read
                Dim R As DataRow = Dt.NewRow
                R("id") = CInt(OC_DbFiledVal_Ret_DecimalVal(Rd("id")))
                R("商品编号") = OC_DbFiledVal_Ret_StrVal(Rd("商品编号"))
                R("商品名称") = OC_DbFiledVal_Ret_StrVal(Rd("商品名称"))
                R("颜色") = OC_DbFiledVal_Ret_StrVal(Rd("颜色"))
                R("尺码") = OC_DbFiledVal_Ret_StrVal(Rd("尺码"))
                R("活动名称") = OC_DbFiledVal_Ret_StrVal(Rd("活动名称"))
                R("活动类型") = OC_DbFiledVal_Ret_StrVal(Rd("活动类型"))
                R("数量") = OC_DbFiledVal_Ret_DecimalVal(Rd("数量"))
                R("单价") = OC_DbFiledVal_Ret_DecimalVal(Rd("单价"))
                R("折扣") = OC_DbFiledVal_Ret_DecimalVal(Rd("折扣"))
                R("金额") = OC_DbFiledVal_Ret_DecimalVal(Rd("金额"))
                R("已退货数") = OC_DbFiledVal_Ret_DecimalVal(Rd("已退货数"))
                ' 可退数量 is 数量 minus 已退货数, never below 0: 5 sold with 2 already returned gives 3; a
                ' return slip gives 0.
                R("可退数量") = IIf(Th_Str = "退货", 0, Math.Max(0, CDec(R("数量")) - CDec(R("已退货数"))))
                R("本次退货数") = 0
                Dt.Rows.Add(R)
            End While
            DGV.DataSource = Dt
            ' Format_Dgv also runs from DataBindingComplete; this call applies it once more after
            ' binding.
            Format_Dgv()
            Set_Th_Enabled(True)
        Catch ex As Exception
            MessageBox.Show("读取零售单失败！" & vbCrLf & ex.Message, "提示")
        Finally
            If Not IsNothing(Rd) Then Rd.Close()
        End Try
    End Sub

    '只有"本次退货数"可以录入
    Private Sub Format_Dgv()
        ' An empty table (missing slip) has no id column, so nothing is formatted.
        If DGV.Columns.Contains("id") = False Then Exit Sub
        For Each Col As DataGridViewColumn In DGV.Columns
            Col.ReadOnly = (Col.Name <> "本次退货数")
            Col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        DGV.Columns("id").Visible = False
        DGV.Columns("本次退货数").DefaultCellStyle.BackColor = Color.LightYellow
    End Sub

    Private Sub DGV_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DGV.DataBindingComplete
        Format_Dgv()
    End Sub

    '只有在零售窗口打开、单据是销售单且还有未退完的商品时才能退货
    Private Sub Set_Th_Enabled(ByVal Flag As Boolean)
        ' Returns are offered only for a sales slip while a retail window is open and the summed
        ' 可退数量 is above 0.
        Dim Can_Th As Boolean = Flag AndAlso Th_Str <> "退货" AndAlso Not IsNothing(Get_Frmqt())
        If Can_Th Then
            Dim Ktsl As Decimal = 0
            For Each R As DataRow In Dt.Rows
                Ktsl += CDec(R("可退数量"))
            Next
            Can_Th = Ktsl > 0
        End If
        PanTh.Visible = Can_Th
    End Sub

    Private Sub btnth_all_Click(sender As Object, e As EventArgs) Handles btnth_all.Click
        DGV.EndEdit()
        ' All_Flag stays True only when no line has been returned before, so a slip already partly
        ' returned is never passed on as a whole-slip return.
        Dim All_Flag As Boolean = True
        InData_Clear()
        For Each R As DataRow In Dt.Rows
            If CDec(R("已退货数")) <> 0 Then All_Flag = False
            If CDec(R("可退数量")) > 0 Then
                ' Each line with a remaining quantity is added with all of it, its original price,
                ' discount, promotion and line id.
                InData_Add(R("商品编号"), R("颜色"), R("尺码"), CDec(R("可退数量")), CDec(R("单价")), CDec(R("折扣")), R("活动名称"), R("活动类型"), CInt(R("id")))
            End If
        Next
        Do_Th(All_Flag)
    End Sub

    Private Sub btnth_select_Click(sender As Object, e As EventArgs) Handles btnth_select.Click
        DGV.EndEdit()
        InData_Clear()
        For Each R As DataRow In Dt.Rows
            Dim Sl As Decimal = 0
            ' A DBNull in 本次退货数 counts as 0.
            If Not IsDBNull(R("本次退货数")) Then Sl = CDec(R("本次退货数"))
            ' The checks stop at the first invalid line; InData_Clear at the next attempt discards
            ' what was already added.
            If Sl < 0 Then MessageBox.Show("退货数不能小于0！", "提示") : Exit Sub
            If Sl > CDec(R("可退数量")) Then
                MessageBox.Show("商品:" & R("商品编号") & " 的本次退货数超过了可退数量(" & CDec(R("可退数量")).ToString(OC_format_Num) & ")！", "提示")
                Exit Sub
            End If
            If Sl > 0 Then InData_Add(R("商品编号"), R("颜色"), R("尺码"), Sl, CDec(R("单价")), CDec(R("折扣")), R("活动名称"), R("活动类型"), CInt(R("id")))
        Next
        ' The code takes IN_Rec_num below 0 as nothing added by InData_Add.
        If IN_Rec_num < 0 Then MessageBox.Show("请先在表格的【本次退货数】中录入要退货的数量！", "提示") : Exit Sub
        ' Returning selected lines is always passed on as a partial return.
        Do_Th(False)
    End Sub

    Private Sub Do_Th(ByVal All_Flag As Boolean)
        If IN_Rec_num < 0 Then MessageBox.Show("这张单据已经没有可以退货的商品！", "提示") : Exit Sub
        ' Without the 零售退货 permission, the frmenter dialog for 零售退货 must end with OK before the
        ' return goes on.
        If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("零售退货", False, "") = False Then
            Dim Fenter As New frmenter("零售退货")
            If Fenter.ShowDialog <> DialogResult.OK Then Exit Sub
        End If
        Dim Fqt As frmqt = Get_Frmqt()
        If IsNothing(Fqt) Then MessageBox.Show("请先打开零售窗口！", "提示") : Exit Sub
        ' The return replaces whatever is already entered in the retail window, so the user
        ' confirms first.
        If Fqt.DGV.Rows.Count > 0 Then
            If MessageBox.Show("零售窗口中已有录入的商品，退货会清除这些录入，您确认要继续吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        End If
        ' The form hides before TH_Sou_Djbh runs; a non-empty new number means success, and
        ' setting DialogResult closes this form in either case.
        Me.Hide()
        Dim New_Djbh As String = Fqt.TH_Sou_Djbh(Hykh, Ywy, Djbh, txtthyy.Text.Trim, All_Flag)
        If New_Djbh <> "" Then
            MessageBox.Show("退货完成，退货单号:" & New_Djbh, "提示")
            Me.DialogResult = DialogResult.OK
        Else
            Me.DialogResult = DialogResult.Cancel
        End If
    End Sub

    Private Sub btnprn_Click(sender As Object, e As EventArgs) Handles btnprn.Click
        If Djbh = "" Then Exit Sub
        Dim Fqt As frmqt = Get_Frmqt()
        If Not IsNothing(Fqt) Then
            ' Prints through the open retail window; otherwise a frmqt(False) is created just for
            ' printing and disposed by Using.
            Fqt.Prn_Dj(Djbh, 1, False, "", False)
        Else
            Using F As New frmqt(False)
                F.Prn_Dj(Djbh, 1, False, "", False)
            End Using
        End If
    End Sub

    Private Sub btnclose_Click(sender As Object, e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    Private Sub Frmqt_dj_info_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub DGV_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGV.DataError
        MessageBox.Show("请录入正确的数量！", "提示")
        ' Cancel keeps the cell in edit mode so the user can correct the value.
        e.Cancel = True
    End Sub
End Class
