Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>
''' 前台零售结算窗口:最多三种结算方式分开收款，计算找零(现金找零或找零存入会员卡)。
''' OK:结算完成，Qtjs 为各结算方式实收的金额(现金已扣除找零，合计=应收金额)；
''' No:会员欠款(先出货，不收款)；Cancel:取消结算。
''' </summary>
Public Class frmqt_jywc
    ''' <summary>
    ''' One settlement line: the method, its amount, and the card or voucher number for methods that
    ''' need one.
    ''' </summary>
    Public Structure QtJs_struc
        Public name As String   '结算方式
        Public je As Decimal    '金额
        Public hykh As String   '会员卡号(会员卡)或券号(代金券)
    End Structure

    ''' <summary>
    ''' 结算明细，结算完成(OK)后有效
    ''' </summary>
    Public Qtjs() As QtJs_struc

    ''' <summary>
    ''' The retail form: Check_MjHD reads it, and Apply_MjHD rewrites its grid lines.
    ''' </summary>
    Private Fqt As frmqt
    ''' <summary>
    ''' Amount due, already reduced by Mj_Je when a full-reduction activity applies; zero and
    ''' negative values take their own branches in Check_And_Make_Qtjs.
    ''' </summary>
    Private Hjje As Decimal
    Private Hykh As String
    Private _TH_Flag As Boolean = False
    Private _Khgf As Decimal = 0
    Private _Jsfs_Str As String = ""
    Private SouDjbh As String = ""
    ''' <summary>
    ''' True until Init_Val finishes, so events raised while the controls are filled do not run
    ''' Set_Kh_Enabled or Comput_Zl; Check_And_Make_Qtjs also sets it briefly while writing an
    ''' amount.
    ''' </summary>
    Private Loading_Flag As Boolean = True
    Private Mj_Hdmc As String = ""      '满就减金额活动
    ''' <summary>
    ''' Apply_MjHD resets this to 0 after spreading it, so a second call does nothing.
    ''' </summary>
    Private Mj_Je As Decimal = 0

    Public Sub New(ByVal _fqt As frmqt, ByVal _Hjje As Decimal, ByVal _Hykh As String)
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        Fqt = _fqt
        Hjje = _Hjje
        ' A Nothing card number is treated as no member.
        Hykh = IIf(IsNothing(_Hykh), "", _Hykh)
        '满就减金额:应收金额先减去，结算完成后分摊到零售明细
        If Not IsNothing(Fqt) AndAlso MyHD.Mdl_零售活动.Check_MjHD(Fqt, Mj_Hdmc, Mj_Je) Then Hjje -= Mj_Je
        Init_Val()
    End Sub

    ''' <summary>
    ''' 是否为退货(退款)
    ''' </summary>
    Public Property TH_Flag As Boolean
        Get
            Return _TH_Flag
        End Get
        Set(value As Boolean)
            _TH_Flag = value
            ' Setting the flag relabels the window, re-evaluates whether credit is allowed and
            ' recomputes change, since refunds give no change.
            Me.Text = IIf(_TH_Flag, "退货退款", "结算")
            lbhjje_title.Text = IIf(_TH_Flag, "应退金额:", "应收金额:")
            lbssje_title.Text = IIf(_TH_Flag, "实退金额:", "实收金额:")
            btnqk.Visible = Allow_Qk()
            Comput_Zl()
        End Set
    End Property

    ''' <summary>
    ''' 客户给付的金额(实收金额合计，含找零)
    ''' </summary>
    Public ReadOnly Property Khgf As Decimal
        Get
            Return _Khgf
        End Get
    End Property

    ''' <summary>
    ''' 零售单的结算方式文字，如"现金"、"现金,会员卡"，会员欠款为"欠款"
    ''' </summary>
    Public ReadOnly Property Jsfs_Str As String
        Get
            Return _Jsfs_Str
        End Get
    End Property

    Private Sub Init_Val()
        lbhjje.Text = Hjje.ToString(LOA_Str_dj_xsd)
        lbhykh_ZL.Text = ""
        Lbzlje_HJ.Text = "0"
        Lbzlje_Xj.Text = "0"
        Lbzlje_HYK.Text = "0"
        lbssje.Text = "0"
        ' Each of the three method lists gets a blank first item, then the configured method
        ' names; if no names are configured, 现金 is the only choice.
        Dim Cmbs() As ComboBox = {cmbjsfs1, cmbjsfs2, cmbjsfs3}
        For Each c As ComboBox In Cmbs
            c.Items.Clear()
            c.Items.Add("")
            If Not IsNothing(SysVal_Jsfs_name) Then
                For i As Integer = 0 To SysVal_Jsfs_name.GetUpperBound(0)
                    If SysVal_Jsfs_name(i) <> "" Then c.Items.Add(SysVal_Jsfs_name(i))
                Next
            End If
            If c.Items.Count = 1 Then c.Items.Add("现金")
        Next
        '默认的结算方式:非会员、会员卡内余额足够、会员卡内余额不足
        Dim Def() As String
        ' The three default rows depend on the member: no card; a card whose available amount
        ' covers the due; a card that falls short.
        If Hykh = "" Then
            Def = {LOC_Str_Qtls_Jsfs_Mode_NoHY_1, LOC_Str_Qtls_Jsfs_Mode_NoHY_2, LOC_Str_Qtls_Jsfs_Mode_NoHY_3}
        ElseIf Get_Hy_Kyje(Hykh) >= Hjje Then
            Def = {LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_1, LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_2, LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_3}
        Else
            Def = {LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_1, LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_2, LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_3}
        End If
        For i As Integer = 0 To 2
            ' A default that is missing from the list falls back to the blank item.
            Set_Cmb_Text(Cmbs(i), Def(i))
        Next
        ' The first row always gets a method, cash if its default was blank or unknown.
        If cmbjsfs1.Text = "" Then Set_Cmb_Text(cmbjsfs1, "现金")
        txtje1.Text = "" : txtje2.Text = "" : txtje3.Text = ""
        txtkh1.Text = "" : txtkh2.Text = "" : txtkh3.Text = ""
        chkzl_hyk.Checked = False
        btnqk.Visible = Allow_Qk()
        ' Cleared before the two calls below, which return at once while loading.
        Loading_Flag = False
        Set_Kh_Enabled()
        Comput_Zl()
    End Sub

    Private Sub Set_Cmb_Text(ByVal c As ComboBox, ByVal S As String)
        If IsNothing(S) OrElse S = "" Then c.SelectedIndex = 0 : Exit Sub
        For i As Integer = 0 To c.Items.Count - 1
            If c.Items(i).ToString = S Then c.SelectedIndex = i : Exit Sub
        Next
        c.SelectedIndex = 0
    End Sub

    '会员欠款(先出货后收款)只在允许会员欠款消费、有会员卡、不是退货时可用
    Private Function Allow_Qk() As Boolean
        ' Also requires a positive amount due, so a zero or negative sale cannot be put on credit.
        Return LOA_Int_HY_QK = 1 AndAlso Hykh <> "" AndAlso Not _TH_Flag AndAlso Hjje > 0
    End Function

    ''' <summary>
    ''' 会员卡可用金额:卡内余额-零售未付欠款+允许透支消费上限
    ''' </summary>
    Private Function Get_Hy_Kyje(ByVal Kh As String) As Decimal
        If Kh = "" Then Return 0
        Dim _hy As New Class_hy
        Return _hy.HY_Read_Sykyed(Kh)
    End Function

    ''' <summary>
    ''' 按单退货:退款默认按原单的结算方式与金额
    ''' </summary>
    Public Sub Set_TH_Soudjbh(ByVal _SouDjbh As String)
        SouDjbh = _SouDjbh
        Dim Rd As OleDb.OleDbDataReader = Nothing
        Try
            ' Sums the original document's cash flow per method and card.
            CNmain.RunSql("select 结算方式,会员卡号,sum(金额) as je from 出入金记录 where 单据类型_单据编号='" & Replace(SouDjbh, "'", "''") & "' group by 结算方式,会员卡号", Rd)
            Dim Cmbs() As ComboBox = {cmbjsfs1, cmbjsfs2, cmbjsfs3}
            Dim Txts() As TextBox = {txtje1, txtje2, txtje3}
            Dim Khs() As TextBox = {txtkh1, txtkh2, txtkh3}
            Dim n As Integer = -1
            Dim Left_Je As Decimal = Hjje
            ' Fills at most three rows, skipping non-positive sums and capping each at what is
            ' left of the refund; for example, sums of 60 and 50 against a refund of 80 give 60
            ' and then 20, in reader order.
            While Rd.Read AndAlso n < 2
                Dim Je As Decimal = OC_DbFiledVal_Ret_DecimalVal(Rd("je"))
                If Je <= 0 Then Continue While
                n += 1
                If Je > Left_Je Then Je = Left_Je
                Set_Cmb_Text(Cmbs(n), OC_DbFiledVal_Ret_StrVal(Rd("结算方式")))
                Khs(n).Text = OC_DbFiledVal_Ret_StrVal(Rd("会员卡号"))
                Txts(n).Text = Je.ToString(LOA_Str_dj_xsd)
                Left_Je -= Je
            End While
            ' Unused rows are cleared only if at least one row was filled; otherwise the defaults
            ' stay.
            If n >= 0 Then
                For i As Integer = n + 1 To 2
                    Cmbs(i).SelectedIndex = 0 : Txts(i).Text = "" : Khs(i).Text = ""
                Next
            End If
        Catch ex As Exception
            MessageBox.Show("读取原单结算方式失败！" & vbCrLf & ex.Message, "提示")
        Finally
            If Not IsNothing(Rd) Then Rd.Close()
        End Try
        Set_Kh_Enabled()
        Comput_Zl()
    End Sub

    '会员卡、代金券、IC卡需要卡号/券号
    Private Function Need_Kh(ByVal Jsfs As String) As Boolean
        Return Jsfs = "会员卡" OrElse Jsfs = "代金券" OrElse Jsfs = "IC卡"
    End Function

    Private Sub Set_Kh_Enabled()
        If Loading_Flag Then Exit Sub
        Dim Cmbs() As ComboBox = {cmbjsfs1, cmbjsfs2, cmbjsfs3}
        Dim Khs() As TextBox = {txtkh1, txtkh2, txtkh3}
        For i As Integer = 0 To 2
            ' A number field is enabled only for methods that need one; disabling clears it, and
            ' an empty member-card field is prefilled with the sale's card.
            Khs(i).Enabled = Need_Kh(Cmbs(i).Text)
            If Khs(i).Enabled = False Then
                Khs(i).Text = ""
            ElseIf Khs(i).Text = "" AndAlso Cmbs(i).Text = "会员卡" Then
                Khs(i).Text = Hykh
            End If
        Next
    End Sub

    Private Sub cmbjsfs_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbjsfs1.SelectedIndexChanged, cmbjsfs2.SelectedIndexChanged, cmbjsfs3.SelectedIndexChanged
        Set_Kh_Enabled()
        Comput_Zl()
    End Sub

    Private Sub txtje_TextChanged(sender As Object, e As EventArgs) Handles txtje1.TextChanged, txtje2.TextChanged, txtje3.TextChanged, chkzl_hyk.CheckedChanged
        Comput_Zl()
    End Sub

    Private Function Get_Je(ByVal T As TextBox) As Decimal
        If T.Text.Trim = "" OrElse IsNumeric(T.Text.Trim) = False Then Return 0
        Return CDec(T.Text.Trim)
    End Function

    ''' <summary>
    ''' 计算实收、找零。找零先看是否存入会员卡(按设置自动存入，或勾选)，其余为现金找零
    ''' </summary>
    Private Sub Comput_Zl()
        If Loading_Flag Then Exit Sub
        ' Blank or non-numeric amount boxes count as 0.
        Dim Ss As Decimal = Get_Je(txtje1) + Get_Je(txtje2) + Get_Je(txtje3)
        lbssje.Text = Ss.ToString(LOA_Str_dj_xsd)
        Dim Zl As Decimal = 0
        ' Change only arises on a sale whose paid total exceeds a non-negative due: a due of 87.5
        ' with 100 paid gives 12.5; refunds and negative dues never give change.
        If Not _TH_Flag AndAlso Hjje >= 0 AndAlso Ss > Hjje Then Zl = Ss - Hjje
        Dim Zl_Hyk As Decimal = 0
        Dim Hyk As String = Get_Zl_Hykh()
        ' Change can go to a card only when there is a member card and some change.
        chkzl_hyk.Enabled = (Hyk <> "" AndAlso Zl > 0)
        If Zl > 0 AndAlso Hyk <> "" Then
            '会员消费时，找零小于设定金额时自动存卡
            If LOC_Int_Qtls_ZL_HySale_ToHYK = 1 AndAlso Zl < Val(LOC_Sng_Qtls_ZL_HySale_ZLJe) AndAlso chkzl_hyk.Checked = False Then
                RemoveHandler chkzl_hyk.CheckedChanged, AddressOf txtje_TextChanged
                chkzl_hyk.Checked = True
                AddHandler chkzl_hyk.CheckedChanged, AddressOf txtje_TextChanged
            End If
            ' Change goes wholly to the card or wholly to cash: 12.5 with the box ticked gives
            ' card 12.5 and cash 0.
            If chkzl_hyk.Checked Then Zl_Hyk = Zl
        End If
        Lbzlje_HJ.Text = Zl.ToString(LOA_Str_dj_xsd)
        Lbzlje_HYK.Text = Zl_Hyk.ToString(LOA_Str_dj_xsd)
        Lbzlje_Xj.Text = (Zl - Zl_Hyk).ToString(LOA_Str_dj_xsd)
        lbhykh_ZL.Text = IIf(Zl_Hyk <> 0, Hyk, "")
    End Sub

    '找零存卡的卡号:零售单上的会员卡
    Private Function Get_Zl_Hykh() As String
        Return Hykh
    End Function

    ''' <summary>
    ''' 检查录入并生成结算明细。返回False时不能结算
    ''' </summary>
    Private Function Check_And_Make_Qtjs() As Boolean
        Dim Cmbs() As ComboBox = {cmbjsfs1, cmbjsfs2, cmbjsfs3}
        Dim Txts() As TextBox = {txtje1, txtje2, txtje3}
        Dim Khs() As TextBox = {txtkh1, txtkh2, txtkh3}
        Dim List As New List(Of QtJs_struc)
        Dim Empty_All As Boolean = True
        ' The first pass only checks that every filled amount box holds a number.
        For i As Integer = 0 To 2
            If Txts(i).Text.Trim <> "" Then
                Empty_All = False
                If IsNumeric(Txts(i).Text.Trim) = False Then
                    MessageBox.Show("请录入正确的金额！", "提示") : Txts(i).Focus() : Return False
                End If
            End If
        Next
        '只有一种结算方式时，允许不填金额(收款金额=应收金额，找零=0)
        If Empty_All Then
            ' With nothing entered, a zero due is accepted; otherwise, with the empty-settlement
            ' setting and only the first method chosen, the due is written into the first box with
            ' events suppressed, then change is recomputed and comes to 0.
            If Hjje = 0 Then
            ElseIf LOC_Int_Qtls_Empty_jywc = 1 AndAlso cmbjsfs1.Text <> "" AndAlso cmbjsfs2.Text = "" AndAlso cmbjsfs3.Text = "" Then
                Loading_Flag = True
                txtje1.Text = Hjje.ToString(LOA_Str_dj_xsd)
                Loading_Flag = False
                Comput_Zl()
            Else
                MessageBox.Show("请录入收款金额！", "提示") : txtje1.Focus() : Return False
            End If
        End If

        Dim Ss As Decimal = 0, Fxj As Decimal = 0, Have_Xj As Boolean = False
        For i As Integer = 0 To 2
            Dim Je As Decimal = Get_Je(Txts(i))
            ' Rows with a zero amount are ignored, whatever method they show.
            If Je = 0 Then Continue For
            If Cmbs(i).Text = "" Then
                MessageBox.Show("请先选择第 " & (i + 1) & " 种结算方式！", "提示") : Cmbs(i).Focus() : Return False
            End If
            If Need_Kh(Cmbs(i).Text) AndAlso Khs(i).Text.Trim = "" Then
                MessageBox.Show("请录入" & Cmbs(i).Text & "的" & IIf(Cmbs(i).Text = "代金券", "券号", "卡号") & "！", "提示") : Khs(i).Focus() : Return False
            End If
            ' Fxj totals the non-cash amounts; Have_Xj records whether any cash row was entered.
            If Cmbs(i).Text = "现金" Then Have_Xj = True Else Fxj += Je
            Ss += Je
            Dim Q As QtJs_struc
            Q.name = Cmbs(i).Text
            Q.je = Je
            Q.hykh = Khs(i).Text.Trim
            List.Add(Q)
        Next
        '同一结算方式(及卡号)合并为一条
        For i As Integer = List.Count - 1 To 1 Step -1
            For j As Integer = 0 To i - 1
                If List(j).name = List(i).name AndAlso List(j).hykh = List(i).hykh Then
                    Dim Q As QtJs_struc = List(j)
                    Q.je += List(i).je
                    List(j) = Q
                    List.RemoveAt(i)
                    Exit For
                End If
            Next
        Next

        ' Change is read back from the label set by Comput_Zl, so it is 0 for refunds and negative
        ' dues.
        Dim Zl As Decimal = CDec(Lbzlje_HJ.Text)
        ' Refunds and negative dues must match exactly; sales must cover the due, non-cash may not
        ' exceed it, change needs a cash row, and change to a card is capped by the setting.
        If _TH_Flag OrElse Hjje < 0 Then
            If Ss <> Hjje Then
                MessageBox.Show(IIf(_TH_Flag, "退款", "收款") & "金额合计(" & Ss.ToString(LOA_Str_dj_xsd) & ")必须等于" & IIf(_TH_Flag, "应退", "应收") & "金额(" & Hjje.ToString(LOA_Str_dj_xsd) & ")！", "提示")
                Return False
            End If
        Else
            If Ss < Hjje Then
                MessageBox.Show("收款金额不足！还差:" & (Hjje - Ss).ToString(LOA_Str_dj_xsd), "提示") : Return False
            End If
            If Fxj > Hjje Then
                MessageBox.Show("非现金结算的金额合计不能超过应收金额！只有现金可以找零。", "提示") : Return False
            End If
            If Zl > 0 AndAlso Not Have_Xj Then
                MessageBox.Show("只有现金可以找零！", "提示") : Return False
            End If
            If CDec(Lbzlje_HYK.Text) > 0 AndAlso CDec(Lbzlje_HYK.Text) > CDec(LOA_Sng_QTLS_zlTOhyk_Max_Je) Then
                MessageBox.Show("找零存到会员卡的金额不能超过:" & CDec(LOA_Sng_QTLS_zlTOhyk_Max_Je).ToString(LOA_Str_dj_xsd), "提示") : Return False
            End If
        End If

        '会员卡扣款(销售)不能超过卡的可用金额
        If Not _TH_Flag Then
            ' Each member-card line needs an existing card, and its available amount must cover
            ' the total of all lines on that card.
            For Each Q As QtJs_struc In List
                If Q.name = "会员卡" AndAlso Q.je > 0 Then
                    Dim _hy As New Class_hy
                    If _hy.HY_Read(Q.hykh, False) = False Then
                        MessageBox.Show("会员卡号:" & Q.hykh & " 不存在！", "提示") : Return False
                    End If
                    Dim Kyje As Decimal = 0
                    For Each Q2 As QtJs_struc In List
                        If Q2.name = "会员卡" AndAlso Q2.hykh = Q.hykh Then Kyje += Q2.je
                    Next
                    If _hy.HY_Read_Sykyed(Q.hykh) < Kyje Then
                        MessageBox.Show("会员卡:" & Q.hykh & " 的可用金额(" & _hy.HY_Read_Sykyed(Q.hykh).ToString(LOA_Str_dj_xsd) & ")不足！", "提示") : Return False
                    End If
                End If
            Next
        End If

        '现金扣除找零，结算明细合计=应收金额
        If Zl > 0 Then
            For k As Integer = 0 To List.Count - 1
                If List(k).name = "现金" Then
                    Dim Q As QtJs_struc = List(k)
                    Q.je -= Zl
                    List(k) = Q
                    Exit For
                End If
            Next
        End If
        ' When nothing is recorded (zero due, empty boxes), one zero line keeps Qtjs non-empty,
        ' using the first chosen method or cash.
        If List.Count = 0 Then
            Dim Q As QtJs_struc
            Q.name = IIf(cmbjsfs1.Text = "", "现金", cmbjsfs1.Text) : Q.je = 0 : Q.hykh = ""
            List.Add(Q)
        End If
        Qtjs = List.ToArray
        ' Khgf is the total handed over, change included.
        _Khgf = Ss
        Dim Names As New List(Of String)
        For Each Q As QtJs_struc In List
            If Not Names.Contains(Q.name) Then Names.Add(Q.name)
        Next
        ' Method names in line order without repeats, such as "现金,会员卡".
        _Jsfs_Str = String.Join(",", Names.ToArray)
        Return True
    End Function

    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles btnok.Click
        If Check_And_Make_Qtjs() = False Then Exit Sub
        '支付宝/微信扫顾客付款码收款，未支付则不结算
        For Each Q As QtJs_struc In Qtjs
            ' Alipay and WeChat lines on a sale are charged through Pay; an empty return stops
            ' here and the window stays open.
            If Not _TH_Flag AndAlso Q.je > 0 AndAlso (Q.name = "支付宝" OrElse Q.name = "微信") Then
                If Pay(Q.je) = "" Then Exit Sub
            End If
        Next
        ' The reduction is spread over the sale lines only after every check and payment has
        ' passed, just before closing with OK.
        Apply_MjHD()
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnqk_Click(sender As Object, e As EventArgs) Handles btnqk.Click
        If Allow_Qk() = False Then Exit Sub
        If MessageBox.Show("您确认要让会员:" & Hykh & " 欠款(先出货后结算)吗？" & vbCrLf & "欠款金额:" & Hjje.ToString(LOA_Str_dj_xsd), "会员欠款", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        ' Credit records one 欠款 line for the whole due on the sale's card, with nothing paid and
        ' no change, and closes with No.
        Dim Q As QtJs_struc
        Q.name = "欠款" : Q.je = Hjje : Q.hykh = Hykh
        Qtjs = New QtJs_struc() {Q}
        _Khgf = 0
        _Jsfs_Str = "欠款"
        Lbzlje_HJ.Text = "0" : Lbzlje_Xj.Text = "0" : Lbzlje_HYK.Text = "0" : lbhykh_ZL.Text = ""
        Apply_MjHD()
        Me.DialogResult = DialogResult.No
    End Sub

    ''' <summary>
    ''' 满就减金额按金额比例分摊到参加活动的商品行(最后一行取余数)，零售单保存的明细与合计即为减后金额
    ''' </summary>
    Private Sub Apply_MjHD()
        If Mj_Je = 0 Then Exit Sub
        ' The activity's first full-reduction record gives the eligible categories; Je is the grid
        ' amount those categories qualify for.
        Dim Splb As String = MyHD.Mdl_零售活动.HD_MJJE_Read_ALL(Mj_Hdmc)(0).Salesplb
        Dim Je As Decimal = MyHD.Mdl_零售活动.Get_Qt_Dgv_Allow_Mj_je(Fqt, Splb)
        Dim Rows As New List(Of DataGridViewRow)
        For Each r As DataGridViewRow In Fqt.DGV.Rows
            ' Only positive-amount lines in the eligible categories share the reduction.
            If MyHD.Mdl_零售活动.Check_Splb(Splb, r.Cells("类别").Value.ToString) AndAlso r.Cells("金额").Value > 0 Then Rows.Add(r)
        Next
        Dim Left As Decimal = Mj_Je
        For i As Integer = 0 To Rows.Count - 1
            ' Each line takes its share, amount × reduction / eligible total rounded to 2 places,
            ' and the last takes the remainder so the shares add up exactly: a reduction of 20
            ' over lines of 120 and 80 gives 12.00 and 8.00.
            Dim d As Decimal = IIf(i = Rows.Count - 1, Left, Math.Round(CDec(Rows(i).Cells("金额").Value) * Mj_Je / Je, 2))
            Left -= d
            Rows(i).Cells("金额").Value = CDec(Rows(i).Cells("金额").Value) - d
            ' Lines not yet in an activity are tagged with this one; lines already tagged keep
            ' their own.
            If Rows(i).Cells("活动名称").Value.ToString = "" Then Rows(i).Cells("活动名称").Value = Mj_Hdmc : Rows(i).Cells("活动类型").Value = LSHD.MJJE
            ' Hands the row's quantity and new amount back to the retail form's JE_Row_Chg.
            Fqt.JE_Row_Chg(3, Rows(i), Rows(i).Cells("数量").Value, Rows(i).Cells("金额").Value)
        Next
        ' Reset so the reduction is never applied twice.
        Mj_Je = 0
    End Sub

    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles btncancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub frmqt_jywc_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F2 settles, F3 puts the sale on credit only when that button is shown, and Esc or F5
        ' cancels.
        Select Case e.KeyCode
            Case Keys.F2
                btnok_Click(Me, Nothing)
            Case Keys.F3
                If btnqk.Visible Then btnqk_Click(Me, Nothing)
            Case Keys.Escape, Keys.F5
                btncancel_Click(Me, Nothing)
        End Select
    End Sub

    Private Sub focusmove_KeyDown(sender As Object, e As KeyEventArgs) Handles txtje1.KeyDown, txtje2.KeyDown, txtje3.KeyDown, txtkh1.KeyDown, txtkh2.KeyDown, txtkh3.KeyDown, cmbjsfs1.KeyDown, cmbjsfs2.KeyDown, cmbjsfs3.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        e.Handled = True
        '回车:第一个金额框直接结算(其余为空时)，否则跳到下一个
        If sender Is txtje1 AndAlso txtje2.Text = "" AndAlso txtje3.Text = "" Then
            btnok_Click(Me, Nothing)
        Else
            Me.SelectNextControl(sender, True, True, True, True)
        End If
    End Sub

    Private Sub frmqt_jywc_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtje1.Focus()
        txtje1.SelectAll()
    End Sub
End Class
