Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

''' <summary>
''' 代金券：新增、查看更改、删除，零售结算时的检查和使用，零售单赠送代金券的清单。
''' 表 [代金券]：使用方式 "单次不找零"（一次用完，不找零）或 "累计扣款"（金额逐次扣减）；
''' 状态 "正常"/"停用"/"已使用"；消费门店名称为 "::所有门店::" 或 ":门店1::门店2:" 这样的列表。
''' 成员都是 Shared，frmqt 通过未实例化的变量调用。
''' </summary>
Public Class Class_djj
    ''' <summary>
    ''' Stored in 消费门店名称 when a voucher is not limited to particular stores. Check_StoreName accepts
    ''' any list containing it.
    ''' </summary>
    Public Const All_StoreName As String = "::所有门店::"

    Public Structure _Djj
        Dim Mc As String
        Dim Jhm As String
        Dim Je As Decimal
        Dim Syfs As String
        Dim Zt As String
        Dim Start_Rq As Date
        Dim End_Rq As Date
        Dim Min_Xfje As Decimal
        Dim OnlyHy_Flag As Boolean
        Dim Hykh As String
        Dim Xf_StoreName As String
        Dim Scfs As String
        Dim Sc_Djbh As String
    End Structure

    ''' <summary>
    ''' Doubles single quotes so a value can be embedded in the quoted SQL literals built below.
    ''' Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function Sq(ByVal v As Object) As String
        Return ("" & v).Replace("'", "''")
    End Function
    ''' <summary>
    ''' Invariant culture keeps '.' as the decimal separator in SQL text, whatever the regional
    ''' settings are.
    ''' </summary>
    Private Shared Function Dec_Str(ByVal d As Decimal) As String
        Return d.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>门店列表文本是否允许 StoreName 使用。</summary>
    Public Shared Function Check_StoreName(ByVal StoreList As String, ByVal StoreName As String) As Boolean
        ' An empty list also allows every store. Otherwise the name must appear wrapped in colons.
        ' For example, ":门店1::门店2:" matches 门店2 through ":门店2:". String.Contains is ordinal, so
        ' Option Compare Text does not relax this match.
        If StoreList = "" Or StoreList.Contains(All_StoreName) Then Return True
        Return StoreList.Contains(":" & StoreName & ":")
    End Function

    Public Shared Function Is_Exist_Jhm(ByVal jhm As String) As Boolean
        Dim o As Object = CNmain.GetOneData("select count(*) from 代金券 where 券号码='" & Sq(jhm) & "'")
        Return Not IsNothing(o) AndAlso Not IsDBNull(o) AndAlso CInt(o) > 0
    End Function

    ''' <summary>读取一张代金券，不存在返回 False。</summary>
    Public Shared Function Djj_Read(ByVal jhm As String, ByRef Djj As _Djj) As Boolean
        Dim rd As OleDbDataReader = Nothing
        Try
            ' The fields are filled from the first matching row only. A missing start or end date
            ' becomes the open OC_Min_Date or OC_Max_Date bound, so the date check in
            ' Jhm_Check_Use lets it through.
            CNmain.RunSql("select * from 代金券 where 券号码='" & Sq(jhm) & "'", rd)
            If Not rd.Read Then Return False
            Djj.Mc = OC_DbFiledVal_Ret_StrVal(rd("名称"))
            Djj.Jhm = OC_DbFiledVal_Ret_StrVal(rd("券号码"))
            Djj.Je = OC_DbFiledVal_Ret_DecimalVal(rd("金额"))
            Djj.Syfs = OC_DbFiledVal_Ret_StrVal(rd("使用方式"))
            Djj.Zt = OC_DbFiledVal_Ret_StrVal(rd("状态"))
            Djj.Start_Rq = IIf(IsDBNull(rd("起始日期")), OC_Min_Date, rd("起始日期"))
            Djj.End_Rq = IIf(IsDBNull(rd("终止日期")), OC_Max_Date, rd("终止日期"))
            Djj.Min_Xfje = OC_DbFiledVal_Ret_DecimalVal(rd("最低消费金额"))
            ' A DBNull flag reads as False, meaning the voucher is not limited to members.
            Djj.OnlyHy_Flag = Not IsDBNull(rd("仅限会员使用")) AndAlso CBool(rd("仅限会员使用"))
            Djj.Hykh = OC_DbFiledVal_Ret_StrVal(rd("会员卡号"))
            Djj.Xf_StoreName = OC_DbFiledVal_Ret_StrVal(rd("消费门店名称"))
            Djj.Scfs = OC_DbFiledVal_Ret_StrVal(rd("券生成方式"))
            Djj.Sc_Djbh = OC_DbFiledVal_Ret_StrVal(rd("生成券单号"))
            Return True
        Catch ex As Exception
            MessageBox.Show("读取代金券失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(rd) Then rd.Close()
        End Try
    End Function

    Private Shared Function Check_Djj(ByVal Djj As _Djj) As Boolean
        ' Checks run in order and stop at the first failure, after showing its message. Only the
        ' two known 使用方式 values are accepted.
        If Djj.Jhm = "" Then MessageBox.Show("券号码不能为空！", "提示") : Return False
        If Djj.Mc = "" Then MessageBox.Show("名称不能为空！", "提示") : Return False
        If Djj.Je <= 0 Then MessageBox.Show("金额要求大于零！", "提示") : Return False
        If Djj.Min_Xfje < 0 Then MessageBox.Show("最低消费金额不能小于零！", "提示") : Return False
        If Djj.End_Rq < Djj.Start_Rq Then MessageBox.Show("有效期的结束日期不能早于起始日期！", "提示") : Return False
        If Djj.Syfs <> "单次不找零" And Djj.Syfs <> "累计扣款" Then MessageBox.Show("请选择使用方式！", "提示") : Return False
        Return True
    End Function

    Public Shared Function Djj_Add(ByVal Djj As _Djj) As Boolean
        If Not Check_Djj(Djj) Then Return False
        ' Number uniqueness is checked before the insert, and validation failures return False
        ' without touching the database.
        If Is_Exist_Jhm(Djj.Jhm) Then MessageBox.Show("券号码【" & Djj.Jhm & "】已经存在！", "提示") : Return False
        Try
            ' Blank fields get defaults: status 正常, store list All_StoreName, and generation
            ' method 手工新增. The add date and the operator number are taken from the current moment
            ' and OC_Curr_Gh.
            CNmain.RunSql("insert into 代金券 (名称,券号码,金额,使用方式,状态,起始日期,终止日期,最低消费金额,仅限会员使用,会员卡号,消费门店名称,添加日期,添加工号,券生成方式,生成券单号) values ('" &
                Sq(Djj.Mc) & "','" & Sq(Djj.Jhm) & "'," & Dec_Str(Djj.Je) & ",'" & Sq(Djj.Syfs) & "','" & Sq(IIf(Djj.Zt = "", "正常", Djj.Zt)) & "','" &
                Djj.Start_Rq.ToString(OC_format_DateTime) & "','" & Djj.End_Rq.ToString(OC_format_DateTime) & "'," & Dec_Str(Djj.Min_Xfje) & "," &
                IIf(Djj.OnlyHy_Flag, "true", "false") & ",'" & Sq(Djj.Hykh) & "','" & Sq(IIf(Djj.Xf_StoreName = "", All_StoreName, Djj.Xf_StoreName)) & "','" &
                Now.ToString(OC_format_DateTime) & "','" & Sq(OC_Curr_Gh) & "','" & Sq(IIf(Djj.Scfs = "", "手工新增", Djj.Scfs)) & "','" & Sq(Djj.Sc_Djbh) & "')")
            Return True
        Catch ex As Exception
            MessageBox.Show("增加代金券失败！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    Public Shared Function Djj_Chg(ByVal Sou_Jhm As String, ByVal Djj As _Djj) As Boolean
        If Not Check_Djj(Djj) Then Return False
        ' The duplicate check is needed only when the number itself is being changed. Keeping the
        ' same number is allowed.
        If Sou_Jhm <> Djj.Jhm AndAlso Is_Exist_Jhm(Djj.Jhm) Then MessageBox.Show("券号码【" & Djj.Jhm & "】已经存在！", "提示") : Return False
        Try
            ' The WHERE clause uses the old number, so this statement can also rename the voucher.
            ' The generation method, source document and add fields are not touched.
            CNmain.RunSql("update 代金券 set 名称='" & Sq(Djj.Mc) & "',券号码='" & Sq(Djj.Jhm) & "',金额=" & Dec_Str(Djj.Je) & ",使用方式='" & Sq(Djj.Syfs) &
                "',状态='" & Sq(Djj.Zt) & "',起始日期='" & Djj.Start_Rq.ToString(OC_format_DateTime) & "',终止日期='" & Djj.End_Rq.ToString(OC_format_DateTime) &
                "',最低消费金额=" & Dec_Str(Djj.Min_Xfje) & ",仅限会员使用=" & IIf(Djj.OnlyHy_Flag, "true", "false") & ",会员卡号='" & Sq(Djj.Hykh) &
                "',消费门店名称='" & Sq(IIf(Djj.Xf_StoreName = "", All_StoreName, Djj.Xf_StoreName)) & "' where 券号码='" & Sq(Sou_Jhm) & "'")
            Return True
        Catch ex As Exception
            MessageBox.Show("更改代金券失败！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>删除代金券。</summary>
    Public Shared Sub Djj_Del(ByVal jhm() As String)
        ' Nothing or an empty array does nothing. Otherwise all deletes run in one transaction, so
        ' any failure rolls back every delete.
        If jhm Is Nothing OrElse jhm.Length = 0 Then Exit Sub
        CNmain.BeginTransaction()
        Try
            For Each s As String In jhm
                CNmain.RunSql("delete from 代金券 where 券号码='" & Sq(s) & "'")
            Next
            CNmain.Commit()
        Catch ex As Exception
            CNmain.Rollback()
            MessageBox.Show("删除代金券失败！" & vbCrLf & ex.Message)
        End Try
    End Sub

    Public Shared Sub OPEN_window_djj_Add()
        ' An empty number opens the input form for a new voucher. A number opens that voucher for
        ' viewing or editing.
        Dim f As New frmdjj_input("")
        f.ShowDialog()
        f.Dispose()
    End Sub

    Public Shared Sub OPEN_window_djj_LOOK(ByVal jhm As String)
        Dim f As New frmdjj_input(jhm)
        f.ShowDialog()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' 零售结算使用代金券。Sale_Flag：新零售（不是按原单退货）；Use_Flag：False 只检查，True 检查后记入使用；
    ''' jhm 券号码；djbh/hjje 零售单号和整单金额；je 本单用券金额（退货为负，退回券内）；hykh 会员卡号。
    ''' </summary>
    Public Shared Function Jhm_Check_Use(ByVal Sale_Flag As Boolean, ByVal Use_Flag As Boolean, ByVal jhm As Object, ByVal djbh As Object,
                                         ByVal hjje As Object, ByVal je As Object, ByVal hykh As Object) As Boolean
        Dim Djj As New _Djj
        Dim s_jhm As String = "" & jhm, s_hykh As String = "" & hykh
        ' Text values go through Val, so non-numeric input becomes 0. The bill total is taken as
        ' an absolute value so that a return can still be compared with the minimum spend.
        Dim d_je As Decimal = CDec(Val("" & je)), d_hjje As Decimal = Math.Abs(CDec(Val("" & hjje)))
        If s_jhm = "" Then MessageBox.Show("请录入代金券的券号码！", "提示") : Return False
        If Not Djj_Read(s_jhm, Djj) Then MessageBox.Show("代金券【" & s_jhm & "】不存在！", "提示") : Return False
        ' A negative amount is a return. It skips every status, date, store and member check.
        If d_je < 0 Then
            '退货：金额退回到券内
            If Not Use_Flag Then Return True
            Try
                ' For 累计扣款 the refund is added back, for example Je 30 and je -20 gives 50. For
                ' 单次不找零 the amount stays the same. Either way the status goes back to 正常.
                CNmain.RunSql("update 代金券 set 金额=" & Dec_Str(IIf(Djj.Syfs = "累计扣款", Djj.Je - d_je, Djj.Je)) & ",状态='正常',最近使用日期='" & Now.ToString(OC_format_DateTime) &
                              "',单据编号='" & Sq(djbh) & "' where 券号码='" & Sq(s_jhm) & "'")
                Return True
            Catch ex As Exception
                MessageBox.Show("退回代金券失败！" & vbCrLf & ex.Message)
                Return False
            End Try
        End If
        ' Checks for a sale or a use, in order: status, validity period, store, member
        ' requirement, member binding, minimum spend (only when Sale_Flag), and balance.
        If Djj.Zt <> "正常" Then MessageBox.Show("代金券【" & s_jhm & "】的状态是【" & Djj.Zt & "】，不能使用！", "提示") : Return False
        If Now < Djj.Start_Rq Or Now > Djj.End_Rq Then MessageBox.Show("代金券【" & s_jhm & "】不在有效期内（" & Djj.Start_Rq.ToString(OC_format_Date) & " 至 " & Djj.End_Rq.ToString(OC_format_Date) & "）！", "提示") : Return False
        If Not Check_StoreName(Djj.Xf_StoreName, OC_Curr_StoreName) Then MessageBox.Show("代金券【" & s_jhm & "】不能在当前门店使用！", "提示") : Return False
        If Djj.OnlyHy_Flag And s_hykh = "" Then MessageBox.Show("代金券【" & s_jhm & "】仅限会员使用，请先录入会员！", "提示") : Return False
        If Djj.Hykh <> "" And Djj.Hykh <> s_hykh Then MessageBox.Show("代金券【" & s_jhm & "】只限会员【" & Djj.Hykh & "】使用！", "提示") : Return False
        If Sale_Flag And d_hjje < Djj.Min_Xfje Then MessageBox.Show("代金券【" & s_jhm & "】要求消费满 " & Djj.Min_Xfje.ToString(LOA_Str_dj_xsd) & " 才可以使用！", "提示") : Return False
        If d_je > Djj.Je Then MessageBox.Show("代金券【" & s_jhm & "】的可用金额是 " & Djj.Je.ToString(LOA_Str_dj_xsd) & "，不够支付 " & d_je.ToString(LOA_Str_dj_xsd) & "！", "提示") : Return False
        ' With Use_Flag False the call is a pure check and writes nothing.
        If Not Use_Flag Then Return True
        Try
            Dim New_Je As Decimal = Djj.Je, New_Zt As String = "已使用"
            ' 单次不找零 keeps its amount and becomes 已使用 after a single use. For 累计扣款, for example, Je
            ' 50 with je 20 leaves 30 and stays 正常, while je 50 leaves 0 and becomes 已使用.
            If Djj.Syfs = "累计扣款" Then
                New_Je = Djj.Je - d_je
                If New_Je > 0 Then New_Zt = "正常"
            End If
            CNmain.RunSql("update 代金券 set 金额=" & Dec_Str(New_Je) & ",状态='" & New_Zt & "',最近使用日期='" & Now.ToString(OC_format_DateTime) &
                          "',单据编号='" & Sq(djbh) & "' where 券号码='" & Sq(s_jhm) & "'")
            Return True
        Catch ex As Exception
            MessageBox.Show("使用代金券失败！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 当前零售表格中代金券 jhm 最多可以结算的金额：表格商品金额合计与券内可用金额的较小者。
    ''' </summary>
    Public Shared Function Get_Qt_Dgv_Allow_Jsje(ByVal Fqt As frmqt, ByVal jhm As Object) As Decimal
        Dim Djj As New _Djj
        If Not Djj_Read("" & jhm, Djj) Then Return 0
        Dim je As Decimal = 0
        Try
            ' Every row with a numeric 金额 is added, including negative ones. The add-row has no
            ' value and is skipped.
            For Each row As DataGridViewRow In Fqt.DGV.Rows
                If Not IsNothing(row.Cells("金额").Value) AndAlso IsNumeric(row.Cells("金额").Value) Then je += CDec(row.Cells("金额").Value)
            Next
        Catch ex As Exception
            MessageBox.Show("检查代金券可结算金额失败！" & vbCrLf & ex.Message)
            Return 0
        End Try
        ' The result is never negative. For example, rows totalling 80 against a balance of 50
        ' give 50, and a total of -10 gives 0.
        Return Math.Max(0, Math.Min(je, Djj.Je))
    End Function

    ''' <summary>零售单 djbh 赠送的代金券清单（打印用），没有则返回空串。</summary>
    Public Shared Function Zjhd_Get_Lsd_Jinfo_To_Prn(ByVal djbh As String) As String
        If djbh = "" Then Return ""
        Dim rd As OleDbDataReader = Nothing
        Dim s As New System.Text.StringBuilder
        Try
            ' Vouchers issued by this receipt are listed in number order, one line each. The
            ' minimum spend is shown only when it is above zero, and the expiry only when an end
            ' date is stored.
            CNmain.RunSql("select 名称,券号码,金额,起始日期,终止日期,最低消费金额 from 代金券 where 生成券单号='" & Sq(djbh) & "' order by 券号码", rd)
            Do While rd.Read
                If s.Length > 0 Then s.Append(vbCrLf)
                s.Append(OC_DbFiledVal_Ret_StrVal(rd("名称")) & " 券号:" & OC_DbFiledVal_Ret_StrVal(rd("券号码")) & " 金额:" & OC_DbFiledVal_Ret_DecimalVal(rd("金额")).ToString(LOA_Str_dj_xsd))
                If OC_DbFiledVal_Ret_DecimalVal(rd("最低消费金额")) > 0 Then s.Append(" 满" & OC_DbFiledVal_Ret_DecimalVal(rd("最低消费金额")).ToString(LOA_Str_dj_xsd) & "可用")
                If Not IsDBNull(rd("终止日期")) Then s.Append(" 有效期至:" & CDate(rd("终止日期")).ToString(OC_format_Date))
            Loop
        Catch ex As Exception
            ' A read failure gives an empty string, the same as having no vouchers, so printing
            ' goes on without the list.
            Return ""
        Finally
            If Not IsNothing(rd) Then rd.Close()
        End Try
        Return s.ToString
    End Function

    ''' <summary>
    ''' 按零售自动赠送代金券活动给当前零售单赠券，返回赠送的张数。赠券活动没有定义窗口
    ''' （菜单【零售自动赠送代金券活动】没有功能），[赠券活动] 里没有可用的活动，所以不赠送，返回 0。
    ''' </summary>
    Public Shared Function Zjhd_Get_Zssl(ByVal Fqt As frmqt) As Integer
        Return 0
    End Function
End Class
