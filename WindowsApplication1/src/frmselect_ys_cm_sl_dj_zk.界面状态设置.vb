' Configures the item-entry form before and as it appears. The constructor stores the caller's
' document type, party code, item code, warehouse and display flags, seeds one default return
' entry, and fills the lookup combo boxes. Set_Windows_state shows or hides the price, discount
' and note panels and menu choices for each document type. The Shown handler then loads the item,
' refreshes the grid, fills the default price and picks the focused control. DjType must be set
' before Set_Dwbh, because its setter branches on the type. Option Compare Text makes every string
' comparison in this file, including Select Case on strings, case-insensitive.
Option Compare Text
Imports System.Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx
Partial Public Class frmselect_ys_cm_sl_dj_zk
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cleared while the constructor fills the combo boxes and while Shown runs LoadDoc, then set
    ''' back to True before Disp_Dgv is called explicitly, so the grid is built once the data is in
    ''' place.
    ''' </summary>
    Dim Disp_dgv_Flag As Boolean = True
  
    Dim Select_BackColor As Color = Color.Brown
    Dim Item_Type As String = "商品"                      '商品/赠品/拼配品
    ''' <summary>
    ''' Taken from the item code passed to the constructor, which also becomes the initial text of
    ''' Txtspbh.
    ''' </summary>
    Dim Already_Find_spbh As String = ""                  '已选出的第一笔商品编号
    Dim Class_Dgv As New Class_SQLRD_DT_DGV
    Dim SqlStr As New StringBuilder
    Dim Dt As New DataTable
    ''' <summary>
    ''' Reading returns the stored code. Writing also resets the pricing menu, but only for the
    ''' Pf_zsd, Pf_ydd and pf_cjtzd types. For any other type it only stores the value.
    ''' </summary>
    Property Set_Dwbh() As String
        Get
            Return Dwbh
        End Get
        Set(ByVal value As String)
            Dwbh = value
            Select Case DjType
                Case YwDj_Type.Pf_zsd, YwDj_Type.Pf_ydd, YwDj_Type.pf_cjtzd
                    ' Fills Dj_Val_type and Dj_Val_Yxjy from the customer's settings. The menu
                    ' caption below then shows them: if the type returned is 批发价 and the flag is
                    ' 是, the caption ends with 【批发价】、优先记忆价.
                    Call Get_kh_DefaultDjType(Dwbh, Dj_Val_type, Dj_Val_Yxjy)

                    Dim Ls_str As String = ""
                    Ls_str = Dj_Val_type
                    按客户信息中设定的定价方式ToolStripMenuItem.Text = "按客户信息中设定的定价方式 【" & Dj_Val_type & "】" & IIf(Dj_Val_Yxjy = "是", "、优先记忆价", "")


                    If Loc_str_input_dj_pfd <> "" Then Ls_str = Loc_str_input_dj_pfd

                    ' Clears every pricing choice first so that exactly one item ends up checked.
                    ' With a customer code the customer's own pricing is checked; with an empty
                    ' code the choice falls back to 批发价.
                    MenuDj_Cancel_Select()
                    If Dwbh <> "" Then
                        按客户信息中设定的定价方式ToolStripMenuItem.Checked = True
                    Else
                        批发价ToolStripMenuItem.Checked = True
                    End If

            End Select
        End Set
    End Property

    ''' <summary>
    ''' Backing field for Set_Dwbh. Always assign through the property so the pricing menu stays in
    ''' step.
    ''' </summary>
    Dim Dwbh As String = ""
    Dim Dj_Val_type As String = ""
    Dim Dj_Val_Yxjy As String = ""
    Dim CkName As String = ""
    ''' <summary>
    ''' Compared against 单选 and 多选 in the Shown handler to choose the instruction text.
    ''' </summary>
    Dim YSCM_Select_Mode As String = ""
    Dim Disp_mode As String = ""

    Dim SP As New Class_SP
    Dim SouSpbh As String = ""

    ''' <summary>
    ''' The order matters here. DjType and Th_Flag are assigned before Set_Dwbh, since the setter
    ''' reads DjType to decide whether to load customer pricing.
    ''' </summary>
    Public Sub New(ByVal _DjType As String, ByVal _YSCM_Select_Mode As String, ByVal _Dwbh As String, ByVal _Disp_mode As String, ByVal _spbh As String, ByVal _ck As String, _
                   ByVal _Disp_Kcsl_Flag As Boolean, ByVal _Only_Disp_Have_Kcsl_Flag As Boolean, ByVal _Allow_Edit_SL As Boolean, ByVal _Disp_Total_Flag As Boolean, ByVal _Th_flag As Boolean)

        Call InitializeComponent()
        Call SetIcon(Me)

        ' Leaves exactly one return entry holding an empty item code, zero quantity and price, and
        ' Zk of 1. A caller that reads the result without a confirmed selection gets these values.
        ReDim Ret_Input_Val(0)

        Ret_Input_Val(0).spbh = ""
        Ret_Input_Val(0).Ys = ""
        Ret_Input_Val(0).Cm = ""
        Ret_Input_Val(0).sl = 0
        Ret_Input_Val(0).Dj = 0
        Ret_Input_Val(0).Zk = 1

        Ret_Input_Val(0).Sou_Text = ""
       
       
        DjType = _DjType
        Th_Flag = _Th_flag
        Already_Find_spbh = _spbh


        CkName = _ck
        Set_Dwbh = _Dwbh
        YSCM_Select_Mode = _YSCM_Select_Mode
        Disp_mode = _Disp_mode



        Disp_Kcsl_Flag = _Disp_Kcsl_Flag
        Allow_Edit_SL = _Allow_Edit_SL
        Only_Disp_Have_Kcsl_Flag = _Only_Disp_Have_Kcsl_Flag
        Disp_Total_Flag = _Disp_Total_Flag

        Txtspbh.Text = _spbh

        Txtspmc.Text = ""

        Call Fill_Splb(CmbLb)
        Call Fill_Cd(Cmbcd)
        Call Fill_Pp(cmbpp)
        Call Fill_spjj(cmbjj)
        Call Fill_Dw(CmbDw)
        Call Fill_Hjh(cmbhjh)

        ' The two discount boxes start at 1.0000 and 0.0000, matching the default Zk of 1 above.
        Txtlszk.Text = "1.0000"
        Txtzdlszk.Text = "0.0000"

        Disp_dgv_Flag = False

        Call Mdl_填充.Fill_Cmz(cmbcmz, True, "")

        Call Mdl_填充.Fill_Ysz(cmbysz, True, "")

        ' Selects the global default group names after the lists are filled. These assignments
        ' happen while Disp_dgv_Flag is still False.
        cmbcmz.Text = Mdl_全局变量.Default_Cmz_name
        cmbysz.Text = Mdl_全局变量.Default_Ysz_name


        Disp_dgv_Flag = True

    End Sub

    Private Sub frmselect_ys_cm_sl_dj_zk_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown


        ' The stock toggle appears only for staff holding the 查看商品库存 permission. Its caption
        ' states the opposite of the current Disp_Kcsl_Flag: when stock is shown, it offers to
        ' hide it.
        btndisp_kcsl.Visible = Mdl_相关函数_员工.OC_Check_Ygqx("查看商品库存", False, "")
        If Disp_Kcsl_Flag = False Then
            btndisp_kcsl.Text = "显示库存 F8"
        Else
            btndisp_kcsl.Text = "隐藏库存 F8"

        End If

        Disp_dgv_Flag = False

        ' Loads the item named in Txtspbh with the grid flag cleared. The grid is then rebuilt
        ' once by Disp_Dgv, followed by spbh_Get_Val and the height adjustment.
        Call LoadDoc(Txtspbh.Text)

        Disp_dgv_Flag = True

        Call Disp_Dgv()
        Call spbh_Get_Val()


        Call Set_Windows_Heigh()

        ' spbh_Get_Val has already moved focus; this block can override it. With no item name,
        ' focus goes to the barcode box. With a bound grid of at least two rows and two columns,
        ' the current cell becomes row 0, column 1, skipping the first column.
        If Txtspmc.Text = "" Then
            TxtTxm.Focus()
        Else

            If IsNothing(dgvyscm.DataSource) Then
                If Pandj.Visible = True Then
                    txtdj.Focus()
                End If

            Else
                If dgvyscm.Rows.Count > 1 And dgvyscm.Columns.Count > 1 Then
                    dgvyscm.CurrentCell = dgvyscm.Rows(0).Cells(1)
                End If
            End If

        End If


        ' Only three mode combinations set an instruction text. 单选 with quantity editing allowed
        ' keeps the label's designer text.
        If YSCM_Select_Mode = "单选" And Allow_Edit_SL = False Then
            lbreadme_select.Text = "选择方法:" + vbNewLine + "1、键盘上下左右方向键选中,敲回车" + vbNewLine + "2、鼠标双击选中的表格单元格"
        End If

        If YSCM_Select_Mode = "多选" And Allow_Edit_SL = False Then
            lbreadme_select.Text = "选择方法:" + vbNewLine + "1、鼠标单击表格选取,再次单击取消选取," + vbNewLine + "2、点击【确认】按钮"
        End If

        If YSCM_Select_Mode = "多选" And Allow_Edit_SL = True Then
            lbreadme_select.Text = "输入方法:" + vbNewLine + "1、在表格中输入数量" + vbNewLine + "2、点击【确认】按钮"
        End If

        ' An empty SouSpbh means confirming adds a new item. Otherwise the item panel is disabled
        ' for staff without the 更改商品 permission.
        If SouSpbh = "" Then
            lbreadme_sp.Text = "确认后会添加此商品信息"
        Else

            If OC_Check_Ygqx("更改商品", False, "") = False Then
                Pansp.Enabled = False
                lbreadme_sp.Text = "无更改商品的权限!"
            Else
                lbreadme_sp.Text = "确认后会更新此商品信息"
            End If
        End If


    End Sub

    ''' <summary>
    ''' Sizes every grid row, the column header, and every column except column 0 from the retail or
    ''' other-document constants. On a touch screen all sizes are doubled, so a base height of 25
    ''' becomes 50.
    ''' </summary>
    Private Sub DGVHeight_Add()

        Dim LOC_int_Stretch_Factor As Decimal = 1

        If Check_Is_TouchScreen_LS_Windows() = True Then
            LOC_int_Stretch_Factor = 2
        End If

        For i As Integer = 0 To dgvyscm.Rows.Count - 1
            dgvyscm.Rows(i).Height = IIf(DjType = YwDj_Type.Lsd, LOC_Int_DgvYsCm_Row_Heigh_LS, LOC_Int_DgvYsCm_Row_Heigh_Other) * LOC_int_Stretch_Factor
        Next

        For i As Integer = 1 To dgvyscm.Columns.Count - 1
            dgvyscm.Columns(i).Width = IIf(DjType = YwDj_Type.Lsd, LOC_Int_DgvYsCm_Col_Width_Ls, LOC_Int_DgvYsCm_Col_Width_Other) * LOC_int_Stretch_Factor
        Next

        dgvyscm.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing

        dgvyscm.ColumnHeadersHeight = IIf(DjType = YwDj_Type.Lsd, LOC_Int_DgvYsCm_Row_Heigh_LS, LOC_Int_DgvYsCm_Row_Heigh_Other) * LOC_int_Stretch_Factor

    End Sub


    ''' <summary>
    ''' Stores the document type, then adjusts panels, title and menus for it. Types not listed
    ''' below only get the stored type and the height recalculation at the end.
    ''' </summary>
    Public Sub Set_Windows_state(ByVal _DjType As String)
        DjType = _DjType

        Select Case DjType

            Case YwDj_Type.Lsd, YwDj_Type.Hyjf_Use, LSHD.GSPZSP
                '///////////////零售单
                Pansp.Enabled = False
                Pandj.Visible = False
                PanZk.Visible = False
                Panbz.Visible = False
                btnSet_sp_find.Visible = False
                Panbh.Enabled = False
                Pancmz.Visible = False
                lbreadme_sp.Visible = False


                ' Shrinks the form by the summed heights of the three hidden panels. Visible=False
                ' does not change a panel's Height, so the values read here are still the full
                ' sizes.
                Me.Height = Me.Height - Pandj.Height - PanZk.Height - Panbz.Height


            Case YwDj_Type.Pd_zsd, YwDj_Type.Zc_zsd, YwDj_Type.Bs_zsd, YwDj_Type.By_zsd, YwDj_Type.Db_zsd
                '///////////////盘点
                '///////////////转仓
                '///////////////报损
                '///////////////报溢
                Have_Hjh_Flag = False
                Pandj.Visible = False
                PanZk.Visible = False
                Panbz.Visible = False

                Select Case DjType
                    Case YwDj_Type.Pd_zsd
                        Me.Text = "录入盘点商品"
                    Case YwDj_Type.Zc_zsd
                        Me.Text = "录入转仓商品"
                    Case YwDj_Type.Bs_zsd
                        Me.Text = "录入报损商品"
                    Case YwDj_Type.By_zsd
                        Me.Text = "录入报溢商品"
                    Case YwDj_Type.Db_zsd
                        Me.Text = "录入调拨商品"
                End Select

                Line折扣ToolStripMenuItem.Visible = False
                折扣ToolStripMenuItem.Visible = False
                Line单价取值ToolStripMenuItem.Visible = False
                单价取值ToolStripMenuItem.Visible = False
                Line商品备注ToolStripMenuItem.Visible = False
                商品备注ToolStripMenuItem.Visible = False
                优先使用记忆的上次进货单价ToolStripMenuItem.Visible = False

            ' No pricing menu item is checked here. For these types the pricing choice comes from
            ' the Set_Dwbh setter.
            Case YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd

                '///////////////批发单
                Have_Hjh_Flag = False
                Me.Text = "录入批销商品-"
                If Th_Flag = True Then
                    Me.Text = "录入批销退货商品"
                Else
                    Me.Text = "录入批销商品"
                End If

                ' The discount and note settings are tested differently. Any nonzero
                ' Loc_int_input_zk_pfd shows the discount panel, while the note panel appears only
                ' when Loc_int_input_bz_pfd is exactly 1; a value of 2 shows the discount but not
                ' the note.
                If Loc_int_input_zk_pfd = 0 Then
                    PanZk.Visible = False
                    折扣不录入ToolStripMenuItem.Checked = True
                    折扣要求录入ToolStripMenuItem.Checked = False
                Else
                    PanZk.Visible = True
                    折扣不录入ToolStripMenuItem.Checked = False
                    折扣要求录入ToolStripMenuItem.Checked = True
                End If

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

            ' Reuses the wholesale discount setting, always hides the note panel, and forces 零售价
            ' as the pricing choice.
            Case LSHD.KBXS, LSHD.GDZHXS
                Have_Hjh_Flag = False
                Me.Text = "录入商品"
                If Loc_int_input_zk_pfd = 0 Then
                    PanZk.Visible = False
                    折扣不录入ToolStripMenuItem.Checked = True
                    折扣要求录入ToolStripMenuItem.Checked = False
                Else
                    PanZk.Visible = True
                    折扣不录入ToolStripMenuItem.Checked = False
                    折扣要求录入ToolStripMenuItem.Checked = True
                End If


                Panbz.Visible = False
                Line商品备注ToolStripMenuItem.Visible = False
                商品备注ToolStripMenuItem.Visible = False


                Call MenuDj_Cancel_Select()
                零售价ToolStripMenuItem.Checked = True
                优先使用记忆的上次进货单价ToolStripMenuItem.Visible = False

            ' The discount panel is always shown here, whatever the saved settings. The discount
            ' menu is hidden so it cannot be switched off.
            Case LSHD.DPZK

                Have_Hjh_Flag = False
                Me.Text = "录入打折商品"
                PanZk.Visible = True
                折扣ToolStripMenuItem.Visible = False
                单价取值ToolStripMenuItem.Visible = True
                Panbz.Visible = False
                Line商品备注ToolStripMenuItem.Visible = False
                商品备注ToolStripMenuItem.Visible = False
                Call MenuDj_Cancel_Select()
                零售价ToolStripMenuItem.Checked = True
                优先使用记忆的上次进货单价ToolStripMenuItem.Visible = False

            ' Hides both the price and discount panels, so spbh_Get_Val moves focus only if the
            ' note panel is visible.
            Case LSHD.RXSPZH
                Have_Hjh_Flag = False
                Me.Text = "录入打折商品"
                PanZk.Visible = False
                Pandj.Visible = False
                折扣ToolStripMenuItem.Visible = False
                单价取值ToolStripMenuItem.Visible = False
                Panbz.Visible = False
                商品备注要求录入ToolStripMenuItem.Checked = False
                商品备注不录入ToolStripMenuItem.Checked = True
                Call MenuDj_Cancel_Select()
                零售价ToolStripMenuItem.Checked = True
                优先使用记忆的上次进货单价ToolStripMenuItem.Visible = False

            Case YwDj_Type.Cxd

                '//////////////////////////////////////////////////促销单

                Have_Hjh_Flag = False
                Me.Text = "录入促销商品"
                If Loc_int_input_zk_cxd = 0 Then
                    PanZk.Visible = False
                    折扣不录入ToolStripMenuItem.Checked = True
                    折扣要求录入ToolStripMenuItem.Checked = False
                Else
                    PanZk.Visible = True
                    折扣不录入ToolStripMenuItem.Checked = False
                    折扣要求录入ToolStripMenuItem.Checked = True
                End If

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


                ' Maps the saved promotion pricing name to its menu item. An empty or unrecognised
                ' name falls back to 零售价.
                Dim Ls_str As String = ""
                If Loc_str_input_dj_cxd <> "" Then Ls_str = Loc_str_input_dj_cxd

                Call MenuDj_Cancel_Select()
                Select Case Ls_str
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

            ' The only case that sets Have_Hjh_Flag to True.
            Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd

                '//////////////////////////////////////////////////进货单和采购退货单

                Have_Hjh_Flag = True
                Me.Text = "录入进货商品"
                If Th_Flag = True Then
                    Me.Text = "录入采购退货商品"
                Else
                    Me.Text = "录入进货商品"
                End If

                按客户信息中设定的定价方式ToolStripMenuItem.Visible = False

                ' Same mapping as the promotion case, but an empty or unknown name falls back to
                ' 进货价.
                Dim Ls_str As String = ""
                If Loc_str_input_dj_jhd <> "" Then Ls_str = Loc_str_input_dj_jhd

                Call MenuDj_Cancel_Select()
                Select Case Ls_str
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

        ' Runs for every type, after the panel visibility has been settled.
        Call Set_Windows_Heigh()


    End Sub

    ''' <summary>
    ''' The price box is filled from Get_Dj only while the price panel is visible. The discount box
    ''' is always reset to 1 in the discount format, so any earlier discount entry is overwritten.
    ''' </summary>
    Private Sub spbh_Get_Val()
        '///////////////////通过箱内数获取标准数量,得到商品的单价,折扣,折扣金额,标准数量', 折扣额,零售折扣
        Dim Ncp As Decimal

        If Pandj.Visible = True Then
            Ncp = Get_Dj()
            txtdj.Text = Ncp.ToString(LOA_Str_dj_xsd)
        End If


        txtzk.Text = CInt(1).ToString(OC_format_ZK_Xsd)  '得到零售折扣赋值


        ' Focus goes to the first visible box among price, discount and note. If none is visible,
        ' focus is left where it was.
        If Pandj.Visible = True Then
            txtdj.Focus()
        ElseIf PanZk.Visible = True Then
            txtzk.Focus()
        ElseIf Panbz.Visible = True Then
            txtbz.Focus()
        Else

        End If


    End Sub

End Class
