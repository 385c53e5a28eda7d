' Builds the condition text for a product search on [新商品信息] from the fields of this search panel,
' without the WHERE keyword. Get_SQLstr reads each filled-in control and appends one " and ..."
' fragment per active filter. The caller's store name and warehouse list switch the shelf, price
' and stock filters to subqueries on per-store or per-warehouse tables. The Load handler fills the
' status and operator combo boxes whose exact texts Get_SQLstr matches, so both must change
' together. Get_SQLstr applies status and stock filters only while Disp_State_Flag has Pan_state
' shown. Option Compare Text makes the string comparisons and Select Case matches below
' case-insensitive.
Option Compare Text
Imports WindowsApplication1.MyProg

Partial Public Class UC_find_windows_sp


    ''' <summary>
    ''' Sets the height to Pan_basic alone, the same size as the collapsed state, but leaves
    ''' Pan_state and Disp_State_Flag unchanged.
    ''' </summary>
    Public Sub Set_Pan_Disp(ByVal NoDisp_Pan As String)
        Dim hh As Integer = 0
        ' The passed string does not affect the result; the height comes only from Pan_basic.
        hh = hh + Pan_basic.Height
        Me.Height = hh
    End Sub
    Public Function Get_SQLstr(ByVal StoreName As String, ByVal CkName As String) As String

        ' Each field is passed through OC_Str_Rules and written back to its control before use, so
        ' the text the user sees matches what goes into the query.
        Txtspbh.Text = OC_Str_Rules(Txtspbh.Text)
        Txtspmc.Text = OC_Str_Rules(Txtspmc.Text)
        Txttxm.Text = OC_Str_Rules(Txttxm.Text)
        Cmbys.Text = OC_Str_Rules(Cmbys.Text)
        cmbcm.Text = OC_Str_Rules(cmbcm.Text)
        cmbcd.Text = OC_Str_Rules(cmbcd.Text)
        cmbpp.Text = OC_Str_Rules(cmbpp.Text)
        cmbhjh.Text = OC_Str_Rules(cmbhjh.Text)
        CmbLb.Text = OC_Str_Rules(CmbLb.Text)

        ' Every fragment begins with " and", so filters can be appended in any order and the
        ' leading one is stripped at the end.
        Dim GetSelectSql As String = ""
        '**************************************************************************
        '商品编号
        If Txtspbh.Text <> "" Then
            ' With the fuzzy-match box ticked the code is matched as a substring, so "12" also
            ' finds "A123". Otherwise only an exact match is found.
            If chkFind_SPbh_mhcz.Checked = True Then
                GetSelectSql = GetSelectSql & " and [新商品信息].[商品编号] like '%" & Txtspbh.Text.Replace("'", "''") & "%'"
            Else
                GetSelectSql = GetSelectSql & " and [新商品信息].[商品编号] = '" & Txtspbh.Text.Replace("'", "''") & "'"
            End If
        End If
        '**************************************************************************
        '商品名称
        If Txtspmc.Text <> "" Then
            ' With chkFind_py ticked the same text is also tried against [拼音编号]. The two tests are
            ' wrapped in parentheses so the OR stays inside this one filter.
            If chkFind_py.Checked = False Then
                GetSelectSql = GetSelectSql & " and [新商品信息].[商品名称] like '%" & Txtspmc.Text.Replace("'", "''") & "%'"
            Else
                GetSelectSql = GetSelectSql & " and ([新商品信息].[商品名称] like '%" & Txtspmc.Text.Replace("'", "''") & "%'" & _
                                              " or [新商品信息].[拼音编号] like '%" & Txtspmc.Text.Replace("'", "''") & "%')"
            End If
        End If
        '**************************************************************************
        '条形码
        If Txttxm.Text <> "" Then
            GetSelectSql = GetSelectSql & " and [新商品信息].[条形码] like '%" & Txttxm.Text.Replace("'", "''") & "%'"
        End If
        '**************************************************************************
        '产地
        If cmbcd.Text <> "" Then
            GetSelectSql = GetSelectSql & " and [新商品信息].[产地] like '%" & cmbcd.Text.Replace("'", "''") & "%'"
        End If
        '**************************************************************************
        '品牌
        If cmbpp.Text <> "" Then
            GetSelectSql = GetSelectSql & " and [新商品信息].[品牌] = '" & cmbpp.Text.Replace("'", "''") & "'"
        End If
        '**************************************************************************
        '季节
        If cmbjj.Text <> "" Then
            GetSelectSql = GetSelectSql & " and [新商品信息].[季节] = '" & cmbjj.Text.Replace("'", "''") & "'"
        End If
        '**************************************************************************
        '货架号
        If cmbhjh.Text <> "" Then
            ' Shelf numbers come from the master table unless LOA_Int_FDJG_Use is non-zero and a
            ' single store is named. In that case the products are taken from that store's rows in
            ' 分店价格表.
            If LOA_Int_FDJG_Use = 0 Or StoreName = "" Or StoreName = "所有门店" Then
                GetSelectSql = GetSelectSql & " and [新商品信息].[货架号] like '%" & cmbhjh.Text.Replace("'", "''") & "%'"
            Else
                Dim fdjgsql As String = "select 商品编号 from 分店价格表 where 货架号 like '%" & cmbhjh.Text.Replace("'", "''") & "%' and 门店名称='" & StoreName.Replace("'", "''") & "'"
                GetSelectSql = GetSelectSql & " and [新商品信息].[商品编号] in (" & fdjgsql & ")"
            End If
        End If
        '**************************************************************************
        '尺码颜色助记码
        If txtzjm.Text <> "" Then
            ' This is an exact match on spyscmzjm, so a product qualifies when any of its rows
            ' carries this 助记码.
            GetSelectSql = GetSelectSql & " and [新商品信息].[商品编号]  in ( select 商品编号 from spyscmzjm where " & _
                           "助记码='" & txtzjm.Text.Replace("'", "''") & "')"
        End If
        '**************************************************************************
        '其它属性
        If cmbqtsx.Text <> "" Then
            ' Chkinsublb governs both this filter and the 类别 filter below. When ticked,
            ' OC_Get_lb_Son supplies the list placed inside IN ( ).
            If Chkinsublb.Checked = True Then
                GetSelectSql = GetSelectSql & " and [新商品信息].[其它属性] in ( " & OC_Get_lb_Son(cmbqtsx.Text, "其它属性") & ")"
            Else
                GetSelectSql = GetSelectSql & " and [新商品信息].[其它属性] = '" & cmbqtsx.Text.Replace("'", "''") & "'"
            End If
        End If
        '**************************************************************************
        '类别
        If CmbLb.Text <> "" Then

            If Chkinsublb.Checked = True Then
                GetSelectSql = GetSelectSql & " and [新商品信息].[类别] in ( " & OC_Get_lb_Son(CmbLb.Text, "商品") & ")"
            Else
                GetSelectSql = GetSelectSql & " and [新商品信息].[类别] = '" & CmbLb.Text.Replace("'", "''") & "'"
            End If
        End If
        '**************************************************************************
        '商品属性
        If Pan_state.Visible = True Then
            '停用商品
            Select Case cmbstate_stop.Text
                ' "所有商品" matches no case here or in the next three Select blocks, so it adds no
                ' condition.
                Case "停用商品"
                    GetSelectSql = GetSelectSql & " and [新商品信息].[停用]=true "
                Case "正常商品"
                    GetSelectSql = GetSelectSql & " and [新商品信息].[停用]=false "
            End Select
            '积分商品
            Select Case cmbstate_jf.Text
                Case "积分商品"
                    GetSelectSql = GetSelectSql & " and [新商品信息].[积分商品]=true "
                Case "非积分商品"
                    GetSelectSql = GetSelectSql & " and [新商品信息].[积分商品]=false "
            End Select
            '返点商品
            Select Case cmbstate_fd.Text
                Case "返点商品"
                    GetSelectSql = GetSelectSql & " and [新商品信息].[返点商品]=true "
                Case "非返点商品"
                    GetSelectSql = GetSelectSql & " and [新商品信息].[返点商品]=false "
            End Select
            '特价商品
            Select Case cmbstate_tj.Text
                Case "特价商品"
                    GetSelectSql = GetSelectSql & " and [新商品信息].[特价商品]=true "
                Case "非特价商品"
                    GetSelectSql = GetSelectSql & " and [新商品信息].[特价商品]=false "
            End Select
            '库存
            If CkName = "" Or CkName = "所有仓库" Then
                Select Case cmbstate_kc.Text
                    Case "等于0"
                        GetSelectSql = GetSelectSql & " and [新商品信息].[数量]=0 "
                    Case "不等于0"
                        GetSelectSql = GetSelectSql & " and [新商品信息].[数量]<>0 "
                    Case "大于0"
                        GetSelectSql = GetSelectSql & " and [新商品信息].[数量]>0 "
                    Case "大于等于0"
                        GetSelectSql = GetSelectSql & " and [新商品信息].[数量]>=0 "
                    Case "小于0"
                        GetSelectSql = GetSelectSql & " and [新商品信息].[数量]<0 "
                    Case "小于等于0"
                        GetSelectSql = GetSelectSql & " and [新商品信息].[数量]<=0 "
                    Case Else
                        ' Typed text that is not one of the listed options is treated as an exact
                        ' quantity: "5" gives [数量]= 5. "所有商品" and other non-numbers add nothing.
                        If IsNumeric(cmbstate_kc.Text) = True Then
                            GetSelectSql = GetSelectSql & " and [新商品信息].[数量]= " & CDec(cmbstate_kc.Text)
                        End If
                End Select
            Else
                Dim kcsql As String = ""
                '组合库存数量sql语句
                If CkName.Split(","c).GetUpperBound(0) = 0 Then
                    kcsql = "select 商品编号,sum(数量) as 数量 from spyscmb where 仓库 ='" & CkName.Trim("'"c) & "' group by 商品编号"
                Else
                    kcsql = "select 商品编号,sum(数量) as 数量 from spyscmb where 仓库 in (" & CkName & ") group by 商品编号"
                End If
                ' The grouped totals are wrapped as derived table ck, so the stock test applies to
                ' each product's summed quantity rather than to single rows.
                kcsql = "select 商品编号 from (" & kcsql & ") as ck where "
                '组合库存数量条件
                Select Case cmbstate_kc.Text
                    Case "等于0"
                        kcsql = kcsql & "  [ck].[数量]=0 "
                    Case "不等于0"
                        kcsql = kcsql & "  [ck].[数量]<>0 "
                    Case "大于0"
                        kcsql = kcsql & "  [ck].[数量]>0 "
                    Case "大于等于0"
                        kcsql = kcsql & "  [ck].[数量]>=0 "
                    Case "小于0"
                        kcsql = kcsql & "  [ck].[数量]<0 "
                    Case "小于等于0"
                        kcsql = kcsql & "  [ck].[数量]<=0 "
                    Case Else
                        If IsNumeric(cmbstate_kc.Text) = True Then
                            kcsql = kcsql & "   [ck].[数量]= " & CDec(cmbstate_kc.Text)
                        Else
                            ' Clearing kcsql marks that no stock condition was chosen, which keeps
                            ' the half-built subquery out of the result.
                            kcsql = ""
                        End If
                End Select
                '追加
                If kcsql <> "" Then
                    GetSelectSql = GetSelectSql & " and [新商品信息].[商品编号] in (" & kcsql & ")"
                End If
            End If
        End If
        '零售价
        If ChkFind_LSJ.Checked = True And IsNumeric(txtLSJ1.Text) = True Then


            If LOA_Int_FDJG_Use = 0 Or StoreName = "" Or StoreName = "所有门店" Then
                Dim xslsj1 As Decimal = CDec(txtLSJ1.Text)
                ' When txtLSJ2 is not numeric no upper bound is applied. "价格区间" with 50 and a blank
                ' upper bound gives >= 50.
                Dim xslsj2 As Decimal = 0
                '价格的上下限
                If IsNumeric(txtLSJ2.Text) = True Then
                    xslsj2 = CDec(txtLSJ2.Text)
                End If
                ' Any operator text outside these six cases adds no price condition.
                Select Case cmbLsj_Gs.Text
                    Case "等于"
                        GetSelectSql = GetSelectSql & " and [新商品信息].[零售价]= " & xslsj1
                    Case "大于"
                        GetSelectSql = GetSelectSql & " and [新商品信息].[零售价]> " & xslsj1
                    Case "大于等于"
                        GetSelectSql = GetSelectSql & " and [新商品信息].[零售价]>= " & xslsj1
                    Case "小于"
                        GetSelectSql = GetSelectSql & " and [新商品信息].[零售价]< " & xslsj1
                    Case "小于等于"
                        GetSelectSql = GetSelectSql & " and [新商品信息].[零售价]<= " & xslsj1
                    Case "价格区间"
                        GetSelectSql = GetSelectSql & " and [新商品信息].[零售价]>= " & xslsj1
                        If IsNumeric(txtLSJ2.Text) = True Then GetSelectSql = GetSelectSql & " and [新商品信息].[零售价]<= " & xslsj2
                End Select
            Else
                Dim xslsj1 As Decimal = CDec(txtLSJ1.Text)
                Dim xslsj2 As Decimal = 0
                '价格的上下限
                If IsNumeric(txtLSJ2.Text) = True Then
                    xslsj2 = CDec(txtLSJ2.Text)
                End If
                ' Store prices are filtered in 分店价格表 for the given store. If the operator text
                ' matches no case, the IN still limits results to products that have a row for
                ' that store.
                Dim selectfdzj As String = "select 商品编号 from 分店价格表 "
                selectfdzj = selectfdzj & " where  门店名称='" & StoreName.Replace("'", "''") & "'"

                Select Case cmbLsj_Gs.Text
                    Case "等于"
                        selectfdzj = selectfdzj & " and [零售价]= " & xslsj1
                    Case "大于"
                        selectfdzj = selectfdzj & " and [零售价]> " & xslsj1
                    Case "大于等于"
                        selectfdzj = selectfdzj & " and [零售价]>= " & xslsj1
                    Case "小于"
                        selectfdzj = selectfdzj & " and [零售价]< " & xslsj1
                    Case "小于等于"
                        selectfdzj = selectfdzj & " and [零售价]<= " & xslsj1
                    ' Example: 50 and 80 give [零售价]>= 50 and [零售价]<= 80. With txtLSJ2 blank only
                    ' the lower bound is used.
                    Case "价格区间"
                        selectfdzj = selectfdzj & " and [零售价]>= " & xslsj1
                        If IsNumeric(txtLSJ2.Text) = True Then selectfdzj = selectfdzj & " and [零售价]<= " & xslsj2
                End Select
                GetSelectSql = GetSelectSql & " and [新商品信息].[商品编号] in (" & selectfdzj & ")"

            End If


        End If
        '**************************************************************************
        '建档时间
        If ChkCreatSj.Checked = True Then
            ' Both ends are inclusive and formatted with OC_format_DateTime inside quotes. On load
            ' they are set from Get_CurToday_DateAndTime000000 and Get_CurToday_DateAndTime235959.
            GetSelectSql = GetSelectSql & " and [新商品信息].[建档时间] >= '" & DTPCreat_rq1.Value.ToString(OC_format_DateTime) & _
                                          "' and [新商品信息].[建档时间] <= '" & DTPCreat_rq2.Value.ToString(OC_format_DateTime) & "'"
        End If
        '**************************************************************************
        '变更时间
        If ChkChgSj.Checked = True Then
            GetSelectSql = GetSelectSql & " and [新商品信息].[最后变更时间] >= '" & DTPChg_rq1.Value.ToString(OC_format_DateTime) & _
                                          "' and [新商品信息].[最后变更时间] <= '" & DTPChg_rq2.Value.ToString(OC_format_DateTime) & "'"
        End If

        ' Rows marked deleted are always excluded, so the result is never empty even when no field
        ' is filled.
        GetSelectSql += " and [新商品信息].[删除]=false "

        ' This removes the first four characters, " and", and leaves a leading space, so the
        ' caller can place the text directly after WHERE.
        If GetSelectSql.StartsWith(" and") Then
            GetSelectSql = GetSelectSql.Substring(4)
        End If



        Get_SQLstr = GetSelectSql
    End Function


    Private Sub BtnLb_GEt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLb_GEt.Click
        ' Opens the category picker modally for item type "商品" with editing turned off. Only an OK
        ' result copies the chosen node's text into CmbLb.
        Dim Child_Frm As New frmlb
        If Not Child_Frm Is Nothing _
       AndAlso Not Child_Frm.IsDisposed Then
            With Child_Frm
                'set child frm state
                .Set_Item_Type = "商品"
                .Allow_Edit = False

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    CmbLb.Text = .Get_SelectNode_Text
                End If
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here after its result has been read.
                .Dispose()
            End With
        End If
    End Sub
    ''' <summary>
    ''' 处理回车事件
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Txtspbh_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txtspbh.KeyDown, Cmbys.KeyDown, cmbcm.KeyDown, cmbhjh.KeyDown, CmbLb.KeyDown, Txtspmc.KeyDown, Txttxm.KeyDown
        ' The sender is recorded on every key press, not only Enter, so Cur_Focus_Object tracks
        ' the field the user last typed in.
        Cur_Focus_Object = sender

        ' sender is typed Object, so the members used inside this block are resolved late-bound at
        ' run time.
        With sender
            If e.KeyCode = Keys.Enter Then

                ' Enter on a non-empty field selects its text and raises this control's own
                ' KeyDown, where the host can respond. Enter on an empty field moves to the next
                ' field instead.
                If .Text <> "" Then
                    .SelectAll()
                    .Focus()
                    MyBase.OnKeyDown(e)
                Else
                    Me.SelectNextControl(sender, True, True, True, True)

                End If

            End If
            ' In text boxes the Up and Down arrows step backward and forward through the tab
            ' order.
            If TypeOf sender Is TextBox Then
                If e.KeyCode = Keys.Up Then
                    Me.SelectNextControl(sender, False, True, True, True)
                End If
                If e.KeyCode = Keys.Down Then
                    Me.SelectNextControl(sender, True, True, True, True)
                End If
            End If

            ' In combo boxes Left and Right leave the field only when the caret is already at the
            ' start or end of the text, so normal caret movement still works.
            If TypeOf sender Is ComboBox Then
                If e.KeyCode = Keys.Left Then
                    If CType(sender, ComboBox).SelectionStart = 0 Then
                        Me.SelectNextControl(sender, False, True, True, True)
                    End If
                End If

                If e.KeyCode = Keys.Right Then
                    If CType(sender, ComboBox).SelectionStart = CType(sender, ComboBox).Text.Length Then
                        Me.SelectNextControl(sender, True, True, True, True)
                    End If

                End If
            End If

        End With
    End Sub

    ''' <summary>
    ''' The item texts added here must match the Case labels in Get_SQLstr exactly. A renamed item
    ''' would silently stop filtering.
    ''' </summary>
    Private Sub UC_find_windows_sp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '设置默认的筛选方式控件
        '停用商品
        cmbstate_stop.Items.Clear()
        cmbstate_stop.Items.Add("所有商品")
        cmbstate_stop.Items.Add("正常商品")
        cmbstate_stop.Items.Add("停用商品")
        ' Only the stop filter defaults to a real condition, "正常商品". It takes effect only once
        ' Pan_state is shown.
        cmbstate_stop.Text = "正常商品"
        '积分商品
        cmbstate_jf.Items.Clear()
        cmbstate_jf.Items.Add("所有商品")
        cmbstate_jf.Items.Add("积分商品")
        cmbstate_jf.Items.Add("非积分商品")
        cmbstate_jf.Text = "所有商品"
        '返点商品
        cmbstate_fd.Items.Clear()
        cmbstate_fd.Items.Add("所有商品")
        cmbstate_fd.Items.Add("返点商品")
        cmbstate_fd.Items.Add("非返点商品")
        cmbstate_fd.Text = "所有商品"
        '特价商品
        cmbstate_tj.Items.Clear()
        cmbstate_tj.Items.Add("所有商品")
        cmbstate_tj.Items.Add("特价商品")
        cmbstate_tj.Items.Add("非特价商品")
        cmbstate_tj.Text = "所有商品"
        '库存
        cmbstate_kc.Items.Clear()
        cmbstate_kc.Items.Add("所有商品")
        cmbstate_kc.Items.Add("等于0")
        cmbstate_kc.Items.Add("不等于0")
        cmbstate_kc.Items.Add("大于0")
        cmbstate_kc.Items.Add("大于等于0")
        cmbstate_kc.Items.Add("小于0")
        cmbstate_kc.Items.Add("小于等于0")
        cmbstate_kc.Text = "所有商品"
        '零售价
        cmbLsj_Gs.Items.Clear()
        cmbLsj_Gs.Items.Add("等于")
        cmbLsj_Gs.Items.Add("大于")
        cmbLsj_Gs.Items.Add("大于等于")
        cmbLsj_Gs.Items.Add("小于")
        cmbLsj_Gs.Items.Add("小于等于")
        cmbLsj_Gs.Items.Add("价格区间")
        ' Because "等于" is the default, txtLSJ2 starts hidden through
        ' cmbLsj_Gs_SelectedValueChanged.
        cmbLsj_Gs.Text = "等于"
        txtLSJ1.Text = ""
        txtLSJ2.Text = ""
        '设置创建日期的默认值
        DTPCreat_rq1.Value = Get_CurToday_DateAndTime000000()
        DTPCreat_rq2.Value = Get_CurToday_DateAndTime235959()
        '设置最后变更日期的默认值
        DTPChg_rq1.Value = Get_CurToday_DateAndTime000000()
        DTPChg_rq2.Value = Get_CurToday_DateAndTime235959()
    End Sub
    ''' <summary>
    ''' 设置是否显示筛选状态的控件
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnstate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnstate.Click
        ' Toggling goes through the property so that panel visibility, the button arrow and the
        ' control height are updated together.
        Disp_State_Flag = Not Disp_State_Flag
    End Sub
    Public Property Disp_State_Flag As Boolean         '是否显示状态的选项
        Get
            Return _Disp_State_Flag
        End Get
        Set(ByVal value As Boolean)
            _Disp_State_Flag = value
            ' The setter keeps Pan_state.Visible equal to the flag, and Get_SQLstr reads that
            ' visibility to decide whether the status filters apply.
            Pan_state.Visible = _Disp_State_Flag
            '设置状态按扭和窗体大小
            If Pan_state.Visible = True Then
                btnstate.Text = "▲"
                ' When expanded, the control grows to the bottom of Pan_state plus a 10-pixel
                ' margin. When collapsed, it shrinks to Pan_basic's height.
                Me.Height = Pan_state.Top + Pan_state.Height + 10
            Else
                btnstate.Text = "▼"
                Me.Height = Pan_basic.Height
            End If
        End Set
    End Property
    Private _Disp_State_Flag As Boolean = False
    ''' <summary>
    ''' 处理事件,设置零售价的价格
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbLsj_Gs_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLsj_Gs.SelectedValueChanged
        ' The upper-bound box is shown only for "价格区间", the one operator in Get_SQLstr that reads
        ' txtLSJ2.
        Select Case cmbLsj_Gs.Text
            Case "价格区间"
                txtLSJ2.Visible = True
            Case Else
                txtLSJ2.Visible = False
        End Select
    End Sub
    '设置当前正在操作的控件
    Public Property Cur_Focus_Object As Object
        Get
            Return _Cur_Focus_Object
        End Get
        Set(ByVal value As Object)
            _Cur_Focus_Object = value
        End Set
    End Property
    ''' <summary>
    ''' Holds the last field that received a key press, set by the key handler. It stays Nothing
    ''' until then.
    ''' </summary>
    Private _Cur_Focus_Object As Object = Nothing
End Class
