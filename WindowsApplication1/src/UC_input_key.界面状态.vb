' Sets up a product-entry control for each document type and reacts to focus changes and Enter on
' its input boxes. Set_Windows_state stores DjType, shows or hides the price, discount, shelf and
' note panels, sets the menu check marks from the Loc_* settings, and then recalculates the
' height. The Set_Dwbh setter reads DjType, so its pricing branch only acts once the document type
' has been set. Leaving any input box redraws the product line from TxtSpbh. Enter or Down on the
' code boxes either returns a blank result or starts a lookup. Option Compare Text makes every
' string comparison here case-insensitive, including the Select Case on price names.
Option Compare Text
Partial Public Class UC_input_key
    Inherits UserControl

#Region "商品编码和库存更新"
    ''' <summary>
    ''' Get returns the stored customer code. Set stores the code and, for wholesale, order and
    ''' wholesale-adjustment documents, calls Get_kh_DefaultDjType and then uses Dj_Val_type and
    ''' Dj_Val_Yxjy to caption the customer-pricing menu item; "、优先记忆价" is appended only when
    ''' Dj_Val_Yxjy equals "是".
    ''' </summary>
    Public Property Set_Dwbh() As String '设置客户编号
        Get
            Return Dwbh
        End Get
        Set(ByVal value As String)
            Dwbh = value
            Select Case DjType
                Case YwDj_Type.Pf_zsd, YwDj_Type.Pf_ydd, YwDj_Type.pf_cjtzd
                    '编写获取客户设置的单价方式信息
                    Get_kh_DefaultDjType(Dwbh, Dj_Val_type, Dj_Val_Yxjy)
                    Dim _spdj As String = ""
                    _spdj = Dj_Val_type
                    按客户信息中设定的定价方式ToolStripMenuItem.Text = "按客户信息中设定的定价方式 【" & Dj_Val_type & "】" & IIf(Dj_Val_Yxjy = "是", "、优先记忆价", "")
                    If Loc_str_input_dj_pfd <> "" Then _spdj = Loc_str_input_dj_pfd
                    ' Clears the price choices so that the single item checked below becomes the
                    ' selection.
                    MenuDj_Cancel_Select()
                    ' A non-empty customer code selects the customer-defined pricing; an empty
                    ' code falls back to the wholesale price.
                    If Dwbh <> "" Then
                        按客户信息中设定的定价方式ToolStripMenuItem.Checked = True
                    Else
                        批发价ToolStripMenuItem.Checked = True
                    End If
            End Select

            ' Runs for every document type, outside the Select Case, so the over-return menu items
            ' always follow Th_Flag as it is when the customer is set.
            If Th_Flag = False Then
                Line退货数量超过可退数ToolStripMenuItem.Visible = False
                退货数量超过可退数ToolStripMenuItem.Visible = False
            Else
                Line退货数量超过可退数ToolStripMenuItem.Visible = True
                退货数量超过可退数ToolStripMenuItem.Visible = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' The prompt-and-choose handling item is checked for every type. Exactly one branch below runs
    ''' per call; a type that matches no case leaves the panels and menus as they were.
    ''' Set_Windows_Heigh is called last, after the panel changes.
    ''' </summary>
    Public Sub Set_Windows_state(ByVal _DjType As String)
        DjType = _DjType
        进行提示并选择处理方式ToolStripMenuItem.Checked = True
        Select Case DjType
            ' Stock-movement documents (count, transfer, loss, overflow, allocation) share one
            ' layout with no price, discount, shelf or note panels; only the window title and the
            ' quantity label differ.
            Case YwDj_Type.Pd_zsd, YwDj_Type.Zc_zsd, YwDj_Type.Bs_zsd, YwDj_Type.By_zsd, YwDj_Type.Db_zsd
                Have_BzRq_Hjh_Flag = False
                Pandj.Visible = False
                PanZk.Visible = False
                Panhjh.Visible = False
                Panbz.Visible = False
                Select Case DjType
                    Case YwDj_Type.Pd_zsd
                        Me.Text = "录入盘点商品"
                        lbslname.Text = "盘点数量:"
                    Case YwDj_Type.Zc_zsd
                        Me.Text = "录入转仓商品"
                        lbslname.Text = "转仓数量:"
                    Case YwDj_Type.Bs_zsd
                        Me.Text = "录入报损商品"
                        lbslname.Text = "报损数量:"
                    Case YwDj_Type.By_zsd
                        Me.Text = "录入报溢商品"
                        lbslname.Text = "报溢数量:"
                    Case YwDj_Type.Db_zsd
                        Me.Text = "录入调拨商品"
                        lbslname.Text = "调拨数量:"
                End Select
                Line折扣ToolStripMenuItem.Visible = False
                折扣ToolStripMenuItem.Visible = False
                Line单价取值ToolStripMenuItem.Visible = False
                单价取值ToolStripMenuItem.Visible = False
                Line存放的货架号ToolStripMenuItem.Visible = False
                存放的货架号ToolStripMenuItem.Visible = False
                Line退货数量超过可退数ToolStripMenuItem.Visible = False
                退货数量超过可退数ToolStripMenuItem.Visible = False
                Line商品备注ToolStripMenuItem.Visible = False
                商品备注ToolStripMenuItem.Visible = False
                ' Only the count document also hides the add-row item; the other movement types
                ' keep it.
                If DjType = YwDj_Type.Pd_zsd Then 新增一行ToolStripMenuItem.Visible = False
                优先使用记忆的上次进货单价ToolStripMenuItem.Visible = False

            ' Wholesale and wholesale-adjustment documents read the *_pfd settings. The quantity
            ' label follows Th_Flag as it is at this call.
            Case YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd
                Have_BzRq_Hjh_Flag = False
                Panhjh.Visible = False
                Me.Text = "录入批销商品"
                If Th_Flag Then
                    lbslname.Text = "退货数量:"
                Else
                    lbslname.Text = "批销数量:"
                End If
                ' 0 hides discount entry and any other value shows it; for example,
                ' Loc_int_input_zk_pfd = 2 shows PanZk.
                If Loc_int_input_zk_pfd = 0 Then
                    PanZk.Visible = False
                    折扣不录入ToolStripMenuItem.Checked = True
                    折扣要求录入ToolStripMenuItem.Checked = False
                Else
                    PanZk.Visible = True
                    折扣不录入ToolStripMenuItem.Checked = False
                    折扣要求录入ToolStripMenuItem.Checked = True
                End If
                Line存放的货架号ToolStripMenuItem.Visible = False
                存放的货架号ToolStripMenuItem.Visible = False
                ' Only the value 1 checks the reminder; 0, 2 or any other value checks the
                ' no-reminder item.
                If Loc_int_input_SlUpThSL_Prompt_pfd = 1 Then
                    退货数量超过可退数提醒ToolStripMenuItem.Checked = True
                    退货数量超过可退数不提醒ToolStripMenuItem.Checked = False
                Else
                    退货数量超过可退数提醒ToolStripMenuItem.Checked = False
                    退货数量超过可退数不提醒ToolStripMenuItem.Checked = True
                End If
                ' The note panel is shown only when the setting is exactly 1.
                If Loc_int_input_bz_pfd = 1 Then
                    Panbz.Visible = True
                    商品备注要求录入ToolStripMenuItem.Checked = True
                    商品备注不录入ToolStripMenuItem.Checked = False
                Else
                    Panbz.Visible = False
                    商品备注要求录入ToolStripMenuItem.Checked = False
                    商品备注不录入ToolStripMenuItem.Checked = True
                End If
                优先使用记忆的上次进货单价ToolStripMenuItem.Visible = False

            ' These two LSHD types reuse the wholesale discount setting, hide the shelf, note and
            ' add-row items, and always preselect the retail price.
            Case LSHD.KBXS, LSHD.GDZHXS
                Have_BzRq_Hjh_Flag = False
                Panhjh.Visible = False
                Me.Text = "录入商品"
                lbslname.Text = "数量:"
                If Loc_int_input_zk_pfd = 0 Then
                    PanZk.Visible = False
                    折扣不录入ToolStripMenuItem.Checked = True
                    折扣要求录入ToolStripMenuItem.Checked = False
                Else
                    PanZk.Visible = True
                    折扣不录入ToolStripMenuItem.Checked = False
                    折扣要求录入ToolStripMenuItem.Checked = True
                End If
                Line存放的货架号ToolStripMenuItem.Visible = False
                存放的货架号ToolStripMenuItem.Visible = False
                退货数量超过可退数提醒ToolStripMenuItem.Visible = False
                退货数量超过可退数不提醒ToolStripMenuItem.Checked = False
                Panbz.Visible = False
                Line商品备注ToolStripMenuItem.Visible = False
                商品备注ToolStripMenuItem.Visible = False
                新增一行ToolStripMenuItem.Visible = False
                MenuDj_Cancel_Select()
                零售价ToolStripMenuItem.Checked = True
                优先使用记忆的上次进货单价ToolStripMenuItem.Visible = False

            ' Discount-entry mode keeps PanZk visible and hides the quantity label and box. Pansp
            ' is shrunk to end 30 pixels past the select button; for example, Left 200 and Width
            ' 25 give a width of 255.
            Case LSHD.DPZK
                Have_BzRq_Hjh_Flag = False
                Panhjh.Visible = False
                Me.Text = "录入打折商品"
                lbslname.Text = "数量:"
                PanZk.Visible = True
                折扣ToolStripMenuItem.Visible = False
                lbslname.Visible = False
                Txtsl.Visible = False
                Pansp.Width = BtnSelect_spbh.Left + BtnSelect_spbh.Width + 30
                单价取值ToolStripMenuItem.Visible = True
                Line存放的货架号ToolStripMenuItem.Visible = False
                存放的货架号ToolStripMenuItem.Visible = False
                退货数量超过可退数提醒ToolStripMenuItem.Visible = False
                退货数量超过可退数不提醒ToolStripMenuItem.Checked = False
                Panbz.Visible = False
                Line商品备注ToolStripMenuItem.Visible = False
                商品备注ToolStripMenuItem.Visible = False
                新增一行ToolStripMenuItem.Visible = False
                MenuDj_Cancel_Select()
                零售价ToolStripMenuItem.Checked = True
                优先使用记忆的上次进货单价ToolStripMenuItem.Visible = False

            ' Like the previous branch, but the discount and price panels are hidden as well, so
            ' only the product code remains. Note entry is marked as not required because Panbz is
            ' hidden.
            Case LSHD.RXSPZH
                Have_BzRq_Hjh_Flag = False
                Panhjh.Visible = False
                Me.Text = "录入打折商品"
                lbslname.Text = "数量:"
                PanZk.Visible = False
                Pandj.Visible = False
                折扣ToolStripMenuItem.Visible = False
                lbslname.Visible = False
                Txtsl.Visible = False
                Pansp.Width = BtnSelect_spbh.Left + BtnSelect_spbh.Width + 30
                单价取值ToolStripMenuItem.Visible = False
                Line存放的货架号ToolStripMenuItem.Visible = False
                存放的货架号ToolStripMenuItem.Visible = False
                退货数量超过可退数提醒ToolStripMenuItem.Visible = False
                退货数量超过可退数不提醒ToolStripMenuItem.Checked = False
                Panbz.Visible = False
                商品备注要求录入ToolStripMenuItem.Checked = False
                商品备注不录入ToolStripMenuItem.Checked = True
                新增一行ToolStripMenuItem.Visible = False
                MenuDj_Cancel_Select()
                零售价ToolStripMenuItem.Checked = True
                优先使用记忆的上次进货单价ToolStripMenuItem.Visible = False

            ' Promotion documents read their own *_cxd discount, note and price settings and hide
            ' the customer-pricing item, because no customer applies here.
            Case YwDj_Type.Cxd
                Have_BzRq_Hjh_Flag = False
                Panhjh.Visible = False
                Me.Text = "录入促销商品"
                lbslname.Text = "促销数量:"
                If Loc_int_input_zk_cxd = 0 Then
                    PanZk.Visible = False
                    折扣不录入ToolStripMenuItem.Checked = True
                    折扣要求录入ToolStripMenuItem.Checked = False
                Else
                    PanZk.Visible = True
                    折扣不录入ToolStripMenuItem.Checked = False
                    折扣要求录入ToolStripMenuItem.Checked = True
                End If
                Line存放的货架号ToolStripMenuItem.Visible = False
                存放的货架号ToolStripMenuItem.Visible = False
                Line退货数量超过可退数ToolStripMenuItem.Visible = False
                退货数量超过可退数ToolStripMenuItem.Visible = False
                按客户信息中设定的定价方式ToolStripMenuItem.Visible = False
                If Loc_int_input_bz_cxd = 1 Then
                    Panbz.Visible = True
                    商品备注要求录入ToolStripMenuItem.Checked = True
                    商品备注不录入ToolStripMenuItem.Checked = False
                Else
                    Panbz.Visible = False
                    商品备注要求录入ToolStripMenuItem.Checked = False
                    商品备注不录入ToolStripMenuItem.Checked = True
                End If
                Dim _spdj As String = ""
                If Loc_str_input_dj_cxd <> "" Then _spdj = Loc_str_input_dj_cxd
                MenuDj_Cancel_Select()
                ' The stored name picks the menu item; for example, "批发价" checks wholesale price,
                ' and an empty or unknown name falls back to retail price.
                Select Case _spdj
                    Case "会员价"
                        会员价ToolStripMenuItem.Checked = True
                    Case "进货价"
                        进货价ToolStripMenuItem.Checked = True
                    Case "最后进货价"
                        最后进货价ToolStripMenuItem.Checked = True
                    Case "零售价"
                        零售价ToolStripMenuItem.Checked = True
                    Case "批发价"
                        批发价ToolStripMenuItem.Checked = True
                    Case "吊牌价"
                        吊牌价ToolStripMenuItem.Checked = True
                    Case Else
                        零售价ToolStripMenuItem.Checked = True
                End Select
                优先使用记忆的上次进货单价ToolStripMenuItem.Visible = False

            ' Purchase and purchase-adjustment documents are the only ones that set
            ' Have_BzRq_Hjh_Flag to True and the only ones that show the remembered-purchase-price
            ' item.
            Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd
                Have_BzRq_Hjh_Flag = True
                Me.Text = "录入进货商品"
                If Th_Flag Then
                    lbslname.Text = "退货数量:"
                Else
                    lbslname.Text = "进货数量:"
                End If
                按客户信息中设定的定价方式ToolStripMenuItem.Visible = False
                Dim _spdj As String = ""
                If Loc_str_input_dj_jhd <> "" Then _spdj = Loc_str_input_dj_jhd
                MenuDj_Cancel_Select()
                ' Same mapping as in the promotion branch, except that an empty or unknown name
                ' defaults to the purchase price.
                Select Case _spdj
                    Case "会员价"
                        会员价ToolStripMenuItem.Checked = True
                    Case "进货价"
                        进货价ToolStripMenuItem.Checked = True
                    Case "最后进货价"
                        最后进货价ToolStripMenuItem.Checked = True
                    Case "零售价"
                        零售价ToolStripMenuItem.Checked = True
                    Case "批发价"
                        批发价ToolStripMenuItem.Checked = True
                    Case "吊牌价"
                        吊牌价ToolStripMenuItem.Checked = True
                    Case Else
                        进货价ToolStripMenuItem.Checked = True
                End Select
                If Loc_int_input_zk_jhd = 0 Then
                    PanZk.Visible = False
                    折扣不录入ToolStripMenuItem.Checked = True
                    折扣要求录入ToolStripMenuItem.Checked = False
                Else
                    PanZk.Visible = True
                    折扣不录入ToolStripMenuItem.Checked = False
                    折扣要求录入ToolStripMenuItem.Checked = True
                End If
                ' The shelf-number panel is controlled here only; every other branch hides it.
                If Loc_int_input_hjh = 0 Then
                    Panhjh.Visible = False
                    货架号不录入ToolStripMenuItem.Checked = True
                    货架号要求录入ToolStripMenuItem.Checked = False
                Else
                    Panhjh.Visible = True
                    货架号不录入ToolStripMenuItem.Checked = False
                    货架号要求录入ToolStripMenuItem.Checked = True
                End If
                ' Reads the same *_pfd reminder setting as the wholesale branch, so changing that
                ' setting affects both document kinds.
                If Loc_int_input_SlUpThSL_Prompt_pfd = 1 Then
                    退货数量超过可退数提醒ToolStripMenuItem.Checked = True
                    退货数量超过可退数不提醒ToolStripMenuItem.Checked = False
                Else
                    退货数量超过可退数提醒ToolStripMenuItem.Checked = False
                    退货数量超过可退数不提醒ToolStripMenuItem.Checked = True
                End If
                If Loc_int_input_bz_jhd = 1 Then
                    Panbz.Visible = True
                    商品备注要求录入ToolStripMenuItem.Checked = True
                    商品备注不录入ToolStripMenuItem.Checked = False
                Else
                    Panbz.Visible = False
                    商品备注要求录入ToolStripMenuItem.Checked = False
                    商品备注不录入ToolStripMenuItem.Checked = True
                End If
                优先使用记忆的上次进货单价ToolStripMenuItem.Visible = True
                优先使用记忆的上次进货单价ToolStripMenuItem.Checked = IIf(Loc_int_input_dj_jhd_YXJY = 1, True, False)
        End Select
        ' Called after every visibility change above, so the height is based on the final set of
        ' panels.
        Call Set_Windows_Heigh()
    End Sub

    ''' <summary>
    ''' On load, the return buffer and the code box are reset, the height is set again from the
    ''' current panel visibility, and focus goes to the product code box.
    ''' </summary>
    Private Sub my_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Clear_val()
        Call Set_Windows_Heigh()
        TxtSpbh.Focus()
    End Sub

    ''' <summary>
    ''' Rebuilds the shelf-number list and skips empty entries; for example, {"A1", "", "B2"} adds
    ''' two items. GetUpperBound throws if Hjh is Nothing.
    ''' </summary>
    Public Sub Hjh_Fill(ByVal Hjh() As String)
        cmbhjh.Items.Clear()
        For i As Integer = 0 To Hjh.GetUpperBound(0)
            If Hjh(i) <> "" Then cmbhjh.Items.Add(Hjh(i))
        Next
    End Sub

    Public Sub Set_DGV_name(ByVal _Dgv_Name As String)
        '设置表格对象的名称
        Dgv_Name = _Dgv_Name
    End Sub

    ''' <summary>
    ''' CkName is the warehouse passed to SP.Get_SP_KCSL when the stock count is shown on focus
    ''' loss.
    ''' </summary>
    Public Sub Set_CKname(ByVal _CkName As String)
        '设置仓库名称
        CkName = _CkName
    End Sub

    ''' <summary>
    ''' Reduces Ret_Input_Val to one element with an empty code, zero quantity and empty source
    ''' text, the same blank form the Enter handlers build for an empty code.
    ''' </summary>
    Private Sub Clear_val()
        '数组赋值，清空当前窗口和返回的定义数组
        ReDim Ret_Input_Val(0)
        Ret_Input_Val(0).spbh = ""
        Ret_Input_Val(0).sl = 0
        Ret_Input_Val(0).Sou_Text = ""

        TxtSpbh.Text = ""

        '调用界面的处理过程
        Call Hide_LBthsl()
    End Sub

    ''' <summary>
    ''' Clears values for the next entry. A field whose ChkDefault_* box is checked keeps its
    ''' previous value, and an unchecked discount resets to 1 formatted with OC_format_ZK_Xsd
    ''' instead of going blank.
    ''' </summary>
    Public Sub ReInput_Clear_Val()
        '数组赋值，清空当前窗口和返回的定义数组
        Call Clear_val()
        '依据不同的属性进行写默认值
        If ChkDefault_sl.Checked = False Then Txtsl.Text = "" '数量
        If ChkDefault_dj.Checked = False Then txtdj.Text = "" '单价
        If ChkDefault_zk.Checked = False Then txtzk.Text = 1.ToString(OC_format_ZK_Xsd) '折扣的默认值赋值
        If ChkDefault_hjh.Checked = False Then cmbhjh.Text = "" '货架号
        If ChkDefault_bz.Checked = False Then txtbz.Text = "" '备注

        TxtSpbh.Focus()
    End Sub

    ''' <summary>
    ''' A single handler for all entry boxes; sender is typed Object, so BackColor is set through
    ''' late binding.
    ''' </summary>
    Private Sub TxtSpbh_GotFocus(sender As Object, e As EventArgs) Handles TxtSpbh.GotFocus, txtkhao.GotFocus, Txtsl.GotFocus, txtdj.GotFocus, txtzk.GotFocus, cmbhjh.GotFocus, txtbz.GotFocus
        sender.BackColor = Color.AliceBlue
    End Sub

    ''' <summary>
    ''' The card-number box only restores its colour; unlike the other boxes, it triggers no product
    ''' lookup.
    ''' </summary>
    Private Sub Txtkhao_LostFocus(sender As Object, e As EventArgs) Handles txtkhao.LostFocus
        sender.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Whichever box loses focus, the information line is rebuilt from TxtSpbh, not from sender.
    ''' </summary>
    Private Sub TxtSpbh_LostFocus(sender As Object, e As EventArgs) Handles TxtSpbh.LostFocus, Txtsl.LostFocus, txtdj.LostFocus, txtzk.LostFocus, cmbhjh.LostFocus, txtbz.LostFocus
        sender.BackColor = Color.White
        lbspxx.Text = ""
        Dim _Sp_PM As String = ""
        Dim _SP_GG As String = ""
        Dim _Sp_kz As String = ""
        Dim _Sp_yz As String = ""
        Dim _Sp_dw As String = ""
        If TxtSpbh.Text = "" Then
            lbspxx.Text = ""
            Exit Sub
        End If
        ' A failed lookup shows "not found"; on success the name, spec and other parts are joined
        ' with separators.
        If SP.Get_Sp_mc_Khao_Ys_Cm_dw(TxtSpbh.Text, _Sp_PM, _SP_GG, _Sp_kz, _Sp_yz, _Sp_dw) = False Then
            lbspxx.Text = "商品不存在！"
        Else
            ' When both name and unit are empty, the label stays blank.
            If _Sp_PM = "" And _Sp_dw = "" Then Exit Sub
            ' Users with the stock-view permission see the stock count in CkName; the others see
            ' the unit prefixed by "***" and no number.
            If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("查看商品库存", False, "") = True Then
                Dim _kc As Decimal = 0
                _kc = SP.Get_SP_KCSL(TxtSpbh.Text, CkName)
                ' For example, name "A", empty spec, second attribute "B", empty third attribute,
                ' stock 5 and unit "件" give "A,，B,,5件", with the count formatted by OC_format_Num.
                lbspxx.Text = _Sp_PM & IIf(_SP_GG <> "", "，" & _SP_GG, "") & "," & IIf(_Sp_kz <> "", "，" & _Sp_kz, "") & "," & IIf(_Sp_yz <> "", "，" & _Sp_yz, "") & "," & _kc.ToString(OC_format_Num) & _Sp_dw
            Else
                lbspxx.Text = _Sp_PM & IIf(_SP_GG <> "", "，" & _SP_GG, "") & "," & IIf(_Sp_kz <> "", "，" & _Sp_kz, "") & "," & IIf(_Sp_yz <> "", "，" & _Sp_yz, "") & IIf(_Sp_dw <> "", "，***" & _Sp_dw, "")
            End If
        End If
    End Sub

    Private Sub Txtkhao_KeyDown(sender As Object, e As KeyEventArgs) Handles txtkhao.KeyDown
        ' Enter or Down on a blank card number returns a single empty result and ends input with
        ' False; otherwise the card number is looked up.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If txtkhao.Text = "" Then
                ReDim Ret_Input_Val(0)   '返回0行
                Ret_Input_Val(0).spbh = ""
                Call End_in_OnMouseClickput_OnKeyDown(False)
                Exit Sub
            End If
            Call Select_Ret_Khao(txtkhao.Text)
        End If
    End Sub

    Private Sub TxtSpbh_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSpbh.KeyDown
        ' Same key handling on the product code, but a non-empty code goes to Spbh_key13_proc with
        ' the "like" argument.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If TxtSpbh.Text = "" Then
                ReDim Ret_Input_Val(0)   '返回0行
                Ret_Input_Val(0).spbh = ""
                Call End_in_OnMouseClickput_OnKeyDown(False)
                Exit Sub
            End If
            Call Spbh_key13_proc("like")
        End If
    End Sub
#End Region

End Class
