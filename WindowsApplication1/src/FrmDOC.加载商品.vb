' Maintains one product record in a form. The constructor stores an optional product code. Load
' fills the lookup combos, applies the permission masks and blanks every field with defaults.
' Shown then loads the stored product through the shared SP object into the text boxes, check
' boxes and detail grids. Set_Window_Work_State, called by the opener, picks which of the add,
' change, delete and clear buttons appear. The per-store price grid is rebuilt from the store list
' merged with 分店价格表 rows and edited in place, with cell validation and a floating shelf-number
' combo. Option Compare Text makes the string comparisons here, store-name matching included,
' ignore case.
Option Compare Text
Imports System.Data.OleDb
Imports System.Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx
Partial Public Class FrmDOC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Spbh is the product to open once the form is shown, or empty for a blank form.
    ''' Clear_Val_Flag is passed on to Load_Spxx to decide what happens when that code is empty or
    ''' not found.
    ''' </summary>
    Sub New(ByVal Spbh As String, _
            ByVal Clear_Val_Flag As Boolean)

        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        BtnChg_kc.Enabled = OC_Check_Ygqx("库存盘点_存为正式单", False, "")

        ' Kept until FrmDOC_Shown, which loads the product only after Load has filled the form
        ' with defaults.
        _Sou_Spbh = Spbh
        _Clear_Val_Flag = Clear_Val_Flag
        ' The hint shows the allowed discount range from LOA_Sng_Zk_Max_Val; a maximum of 1 gives
        ' "折扣:0-1.00".
        LbReadme_Zk.Text = "折扣:0-" + LOA_Sng_Zk_Max_Val.ToString("0.00") + " 如0.9是指90%  9折"
    End Sub
    Private _Sou_Spbh As String = ""
    Private _Clear_Val_Flag As Boolean = False

    ''' <summary>
    ''' Dt is replaced each time the store price grid is rebuilt, and SqlStr is recreated for each
    ''' query. SP holds both the default record and the last product read.
    ''' </summary>
    Private SqlStr As New StringBuilder, _
            Dt As New DataTable, Item_Type As String = "商品", _
     SP As New Class_SP, _
     Work_State_str As String = ""

    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' When branch pricing is switched off in settings, the branch price tab is replaced by a
        ' notice.
        If LOA_Int_FDJG_Use = 0 Then
            TabPage_hide(TabPage_fdjgb, "请先在【系统设置】-【零售业务】窗口开启此项功能！")
        End If
        Fill_Splb(CmbLb)
        Fill_Dw(CmbDw)
        Fill_Cd(Cmbcd)
        Fill_Pp(cmbpp)
        Fill_Hjh(Cmbhjh)

        Fill_Qtsx(cmbqtsx)
        Fill_spjj(cmbjj)
        Fill_Ck(cmbck, "", True, True, True)
        Fill_Hjh(cmbStoreName_hjh)

        ' Making the combo a child of the grid puts its Location in grid coordinates, which
        ' matches the rectangle used in DGVStoreNamejg_CurrentCellChanged.
        DGVStoreNamejg.Controls.Add(cmbStoreName_hjh)
        cmbStoreName_hjh.Visible = False
        ' Disp_dgv_Flag is held false while defaults load and permissions apply, and is turned
        ' back on afterwards.
        Disp_dgv_Flag = False
        Clear_Val(True)


        Check_Qx()
        Disp_dgv_Flag = True

        ' The form is maximized if either screen dimension is at or below 800×600.
        If My.Computer.Screen.Bounds.Height <= 600 Or My.Computer.Screen.Bounds.Width <= 800 Then
            WindowState = FormWindowState.Maximized
        End If

    End Sub
    Private Sub FrmDOC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                If TxtSpbh.Enabled And TxtSpbh.Visible Then
                    TxtSpbh.Focus()
                End If
            Case Keys.F2
                If BtnSelect_spbh.Enabled And BtnSelect_spbh.Visible Then
                    BtnSelect_spbh_Click(Me, Nothing)
                End If
            Case Keys.F4
                If BtnLb_GEt.Visible And BtnLb_GEt.Enabled Then
                    BtnLb_GEt_Click(Me, Nothing)
                End If
            Case Keys.F10
                If DGVfzb.Visible Then
                    DGVfzb.Focus()
                End If
        End Select
    End Sub

    Private Sub FrmDOC_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Runs after Load, so the loaded product overwrites the defaults set by Clear_Val(True)
        ' before Cur_skip is called.
        If _Sou_Spbh <> "" Then
            TxtSpbh.Text = _Sou_Spbh
            Load_Spxx(_Sou_Spbh, _Clear_Val_Flag)
            Cur_skip()
        End If
    End Sub
    Private Sub Check_Qx()
        ' Without the 查看进货价 permission, the purchase, cost and latest purchase price boxes show
        ' only asterisks.
        If OC_Check_Ygqx("查看进货价", False, "") = False Then
            Txtjhj.PasswordChar = "*"
            Txtcbj.PasswordChar = "*"
            txtzhjhj.PasswordChar = "*"
        Else
            Txtjhj.PasswordChar = ""
            Txtcbj.PasswordChar = ""
            txtzhjhj.PasswordChar = ""
        End If
        If OC_Check_Ygqx("查看客户", False, "") = False Then
            TabPage_hide(TabPage_khjg, "权限不够，不能查看！")

        End If
        ' The supplier price tab needs both the supplier and purchase-price permissions; lacking
        ' either hides it.
        If Not (OC_Check_Ygqx("查看供应商", False, "") AndAlso OC_Check_Ygqx("查看进货价", False, "")) Then
            TabPage_hide(TabPage_gysjg, "权限不够，不能查看！")
        End If


    End Sub
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        ' All four buttons are hidden first, so only those the chosen mode re-enables appear. An
        ' unrecognised mode leaves all four hidden.
        BtnAdd.Visible = False
        BtnChg.Visible = False
        BtnDel.Visible = False
        BtnCls.Visible = False
        Work_State_str = _Work_State_str
        Select Case _Work_State_str
            Case "增加商品"
                ' Each mode checks its own permission with True as the second argument. Failing it
                ' closes the form and returns False, so callers can test the result before showing
                ' it.
                If OC_Check_Ygqx("增加商品", True, "") = False Then
                    Me.Close()
                    Return False
                End If
                If OC_Check_Ygqx("更改商品", False, "") Then
                    BtnChg.Visible = True
                End If
                If OC_Check_Ygqx("删除商品", False, "") Then
                    BtnDel.Visible = True
                End If
                BtnAdd.Visible = True
                BtnAdd.BringToFront()

                BtnCls.Visible = True
                PanLeft.Visible = True
                Save_xx_ToolStripMenuItem.Visible = True
                bh_Add_1_ToolStripMenuItem.Visible = True
                pandgvfzcxb_Set_Display(True)

            Case "更改商品"
                If OC_Check_Ygqx("更改商品", True, "") = False Then
                    Me.Close()
                    Return False
                End If
                If OC_Check_Ygqx("删除商品", False, "") Then
                    BtnDel.Visible = True
                End If
                If OC_Check_Ygqx("增加商品", False, "") Then
                    BtnAdd.Visible = True
                End If
                BtnChg.Visible = True
                BtnCls.Visible = True
                BtnSelect_spbh.Visible = True
                pandgvfzcxb_Set_Display(True)
            Case "删除商品"

                If OC_Check_Ygqx("删除商品", True, "") = False Then
                    Me.Close()
                    Return False
                End If
                BtnDel.Visible = True

                pandgvfzcxb_Set_Display(True)
            Case Else
                pandgvfzcxb_Set_Display(True)
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Resets the form to a new, empty product: Load_Spdefault fills the editors, and the category
    ''' default and menu check are then applied on top.
    ''' </summary>
    Public Sub Clear_Val(ByVal Load_Defautl_Val_Flag As Boolean)
        LbSou_Spbh.Text = ""
        txtKhao.Text = "" : cmbys.Text = "" : cmbcm.Text = ""
        Load_Spdefault(Load_Defautl_Val_Flag)
        ' The condition 1=0 matches no row, so the auxiliary grid is left empty.
        Disp_DGVFZB("", "1=0")
        If LOC_Int_Doc_Select_LB_Auto_Get_Spbh = 1 Then
            当商品名称为空时选择类别自动生成新的商品编号ToolStripMenuItem.Checked = True
        Else
            当商品名称为空时选择类别自动生成新的商品编号ToolStripMenuItem.Checked = False
        End If
        ' The configured default category is applied only when it is non-empty and
        ' Check_CMB_samp_strval accepts it for CmbLb.
        If Loc_Str_Default_SPLB <> "" Then
            If Check_CMB_samp_strval(CmbLb, Loc_Str_Default_SPLB) Then
                CmbLb.Text = Loc_Str_Default_SPLB
            End If
        End If

        TxtSpbh.Focus()
    End Sub

    Public Sub Load_Spdefault(ByVal Load_Defautl_Val_Flag As Boolean)
        Me.Cursor = Cursors.WaitCursor
        Try

            ' SP_Init resets SpDefault, whose fields then fill every editor. Prices use the
            ' LOA_Str_dj_xsd format and discounts use OC_format_ZK_Xsd.
            SP.SP_Init(SP.SpDefault)

            LbSou_Spbh.Text = SP.SpDefault.Spbh
            TxtSpbh.Text = SP.SpDefault.Spbh
            Txtspmc.Text = SP.SpDefault.Spmc
            TxtTxm.Text = SP.SpDefault.Txm
            CmbLb.Text = SP.SpDefault.Lb
            CmbDw.Text = SP.SpDefault.Dw
            cmbjj.Text = SP.SpDefault.Jj
            Txtlsj.Text = SP.SpDefault.Lsj.ToString(LOA_Str_dj_xsd)
            Txthyj.Text = SP.SpDefault.Hyj.ToString(LOA_Str_dj_xsd)
            Txtpfj.Text = SP.SpDefault.Pfj.ToString(LOA_Str_dj_xsd)
            Txtjhj.Text = SP.SpDefault.Jhj.ToString(LOA_Str_dj_xsd)
            Txtdpj.Text = SP.SpDefault.Dpj.ToString(LOA_Str_dj_xsd)

            Txtlszk.Text = SP.SpDefault.Lszk.ToString(OC_format_ZK_Xsd)
            Txtzdlszk.Text = SP.SpDefault.ZdLszk.ToString(OC_format_ZK_Xsd)
            Txtfdl.Text = SP.SpDefault.Fdl.ToString(OC_format_ZK_Xsd)

            Chkjfsp_flag.Checked = SP.SpDefault.Jfsp_Flag
            Chkstop_flag.Checked = SP.SpDefault.Stop_Flag
            Chkfdsp_flag.Checked = SP.SpDefault.Fdsp_Flag
            Chktjsp_flag.Checked = SP.SpDefault.Tjsp_Flag

            Cmbcd.Text = SP.SpDefault.Cd
            cmbqtsx.Text = SP.SpDefault.Qtsx
            cmbpp.Text = SP.SpDefault.Pp
            Cmbhjh.Text = SP.SpDefault.Hjh
            Txtkcxx.Text = SP.SpDefault.KcXx
            Txtkcsx.Text = SP.SpDefault.KcSx


            Txtcbj.Text = SP.SpDefault.Cbj.ToString(MyVal.Mdl_全局常量.OC_CBJ_Xsd)
            txtzhjhj.Text = SP.SpDefault.Zhjhj.ToString
            txtZhjhsj.Text = SP.SpDefault.Zhjhsj.ToString
            txtZhsalesj.Text = SP.SpDefault.Zhsalesj.ToString
            txttotalsalesl.Text = SP.SpDefault.TotalSaleSL
            txttotaljhsl.Text = SP.SpDefault.TotalJhSL
            txtpic_filename.Text = ""
            picsp.Image = Nothing
            Txtspjj.Text = SP.SpDefault.SPjj

            ' With an empty product code the detail grids get no stored rows; the store grid still
            ' lists every store with default values.
            Load_Spxx_dgvkhjg("")

            Load_Spxx_DGVStoreNamejg("")


            Load_Spxx_dgvgysjg("")

            Load_Spxx_dgvhylbzk("")


            ' The colour/size grid is seeded with a single 统码 size and a single 统色 colour.
            Load_Spxx_dgvyscmzjm("", New String() {"统码"}, New String() {"统色"})
            DGVYsCmHeight_Set()

        Catch ex As Exception
            ' An exception leaves the fields already set filled and the later ones unchanged; the
            ' cursor is restored in Finally either way.
            MsgBox("填写默认值失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub TabPage_hide(ByVal Tpage As TabPage, ByVal DispText As String)
        ' Existing controls are hidden, not removed, so the tab shows only the red notice.
        For Each ctr As Control In Tpage.Controls
            ctr.Visible = False
        Next
        Dim label1 As New System.Windows.Forms.Label
        label1.Text = DispText
        Tpage.Controls.Add(label1)
        Try

            label1.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold)
            ' The / operator gives a Double that is rounded to Integer: a 300-pixel tab and a
            ' 23-pixel label give 138.5, stored as 138.
            label1.Top = (Tpage.Height - label1.Height) / 2
            label1.Width = Tpage.Width
            label1.TextAlign = ContentAlignment.MiddleCenter
            label1.ForeColor = Color.Red
            label1.BringToFront()
            label1.Refresh()

        Catch ex As Exception

        End Try

    End Sub


    Private Sub pandgvfzcxb_Set_Display(ByVal Disp_Flag As Boolean)

    End Sub

    ''' <summary>
    ''' Shows a product read by code. With Clear_Val_Flag False, an unknown code leaves the form
    ''' untouched. With it True, an empty code does nothing, and an unknown code fills the fields
    ''' from the empty record and keeps the typed code.
    ''' </summary>
    Public Sub Load_Spxx(ByVal Spbh As String, ByVal Clear_Val_Flag As Boolean)

        Me.Cursor = Cursors.WaitCursor
        Try

            ' Only a non-empty code triggers a read; otherwise SP.Spxx still holds whatever the
            ' previous read left.
            If Spbh <> "" Then
                SP.SP_Read(Spbh, False)
            End If
            ' Without Clear_Val_Flag, a lookup that found nothing (blank Spxx.Spbh) exits before
            ' any field changes.
            If Clear_Val_Flag = False Then
                If SP.Spxx.Spbh = "" Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If
            If Clear_Val_Flag And Spbh = "" Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            LbSou_Spbh.Text = SP.Spxx.Spbh
            TxtSpbh.Text = SP.Spxx.Spbh
            Txtspmc.Text = SP.Spxx.Spmc
            txtKhao.Text = SP.Spxx.Khao : cmbys.Text = SP.Spxx.Ys : cmbcm.Text = SP.Spxx.Cm
            TxtTxm.Text = SP.Spxx.Txm
            CmbLb.Text = SP.Spxx.Lb
            CmbDw.Text = SP.Spxx.Dw
            cmbjj.Text = SP.Spxx.Jj
            Txtlsj.Text = SP.Spxx.Lsj.ToString(LOA_Str_dj_xsd)
            Txthyj.Text = SP.Spxx.Hyj.ToString(LOA_Str_dj_xsd)
            Txtpfj.Text = SP.Spxx.Pfj.ToString(LOA_Str_dj_xsd)
            Txtjhj.Text = SP.Spxx.Jhj.ToString(LOA_Str_dj_xsd)
            Txtdpj.Text = SP.Spxx.Dpj.ToString(LOA_Str_dj_xsd)
            Txtlszk.Text = SP.Spxx.Lszk.ToString(OC_format_ZK_Xsd)
            Txtzdlszk.Text = SP.Spxx.ZdLszk.ToString(OC_format_ZK_Xsd)
            Txtfdl.Text = SP.Spxx.Fdl.ToString(OC_format_ZK_Xsd)
            Chkjfsp_flag.Checked = SP.Spxx.Jfsp_Flag
            Chkstop_flag.Checked = SP.Spxx.Stop_Flag
            Chkfdsp_flag.Checked = SP.Spxx.Fdsp_Flag
            Chktjsp_flag.Checked = SP.Spxx.Tjsp_Flag
            Cmbcd.Text = SP.Spxx.Cd
            cmbqtsx.Text = SP.Spxx.Qtsx
            cmbpp.Text = SP.Spxx.Pp
            Cmbhjh.Text = SP.Spxx.Hjh
            Txtkcxx.Text = SP.Spxx.KcXx.ToString(OC_format_Num)
            Txtkcsx.Text = SP.Spxx.KcSx.ToString(OC_format_Num)
            Txtcbj.Text = SP.Spxx.Cbj.ToString(MyVal.Mdl_全局常量.OC_CBJ_Xsd)
            txtzhjhj.Text = SP.Spxx.Zhjhj.ToString(LOA_Str_dj_xsd)
            txtZhjhsj.Text = SP.Spxx.Zhjhsj.ToString
            txtZhsalesj.Text = SP.Spxx.Zhsalesj.ToString

            txttotalsalesl.Text = SP.Spxx.TotalSaleSL.ToString(OC_format_Num)
            txttotaljhsl.Text = SP.Spxx.TotalJhSL.ToString(OC_format_Num)

            txtpic_filename.Text = SP.Spxx.Pic_Path_Filename
            picsp.Image = Nothing
            ' The picture box is cleared first, so nothing from the previous product remains if
            ' SP_Read_Pic sets no image.
            SP.SP_Read_Pic(SP.Spxx.Spbh, picsp)
            Txtspjj.Text = SP.Spxx.SPjj

            Load_Spxx_dgvkhjg(Spbh)
            Load_Spxx_DGVStoreNamejg(Spbh)

            Load_Spxx_dgvgysjg(Spbh)
            Load_Spxx_dgvhylbzk(Spbh)

            ' Disp_dgv_Flag stays false while the product's colour and size name arrays are
            ' fetched. Both arrays then drive the colour/size grids below.
            Disp_dgv_Flag = False
            Dim Ysz_scm As String() = Nothing
            Dim Ysz_ysm As String() = Nothing
            Ysz_ysm = SP.Get_YSZ_Ysmc_From_Spbh(Spbh) '增加颜色值
            Ysz_scm = SP.Get_CMZ_Cmmc_From_Spbh(Spbh)
            Disp_dgv_Flag = True
            Load_Spxx_dgvyscmzjm(Spbh, Ysz_scm, Ysz_ysm)

            ' The colour/size grid shows either 表格 or 行 layout depending on optdisp_table, and
            ' uses the warehouse chosen in cmbck.
            DgvYsCm.Disp_Data(IIf(optdisp_table.Checked, "表格", "行"), "单选", Spbh, cmbck.Text, True, True, False, True, Ysz_scm, Ysz_ysm)

            ' When the code was not found, the empty record has blanked TxtSpbh, so the typed code
            ' is put back.
            If Clear_Val_Flag And SP.Spxx.Spbh = "" Then
                TxtSpbh.Text = Spbh
            End If

            DGVYsCmHeight_Set()


        Catch ex As Exception
            MsgBox("读取商品信息失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Builds the per-store price grid: one default row per store, overwritten by any stored branch
    ''' price rows for Spbh, then bound and opened for editing.
    ''' </summary>
    Private Sub Load_Spxx_DGVStoreNamejg(ByVal Spbh As String)

        Dim Str_storename() As String
        Str_storename = Read_info_RetTOarr("门店名称")
        Dt = New DataTable
        Dt.Columns.Add("序号", GetType(Integer))
        Dt.Columns.Add("有效", GetType(Boolean))
        Dt.Columns.Add("门店名称", GetType(String))
        Dt.Columns.Add("零售价", GetType(Decimal))
        Dt.Columns.Add("零售折扣", GetType(Decimal))
        Dt.Columns.Add("会员价", GetType(Decimal))
        Dt.Columns.Add("货架号", GetType(String))
        ' One row per store name, numbered from 1. Defaults are not valid, price 0, discount 1,
        ' member price 0 and no shelf; an empty store array gives no rows.
        For i As Integer = 0 To Str_storename.GetUpperBound(0)
            Dt.Rows.Add()
            Dt.Rows(i).Item("序号") = i + 1
            Dt.Rows(i).Item("有效") = False
            Dt.Rows(i).Item("门店名称") = Str_storename(i)
            Dt.Rows(i).Item("零售价") = 0
            Dt.Rows(i).Item("零售折扣") = 1
            Dt.Rows(i).Item("会员价") = 0
            Dt.Rows(i).Item("货架号") = ""
        Next
        If Spbh <> "" Then
            Dim Sdr As OleDbDataReader = Nothing

            Try
                SqlStr = New StringBuilder
                ' Single quotes in the code are doubled, so A'1 becomes 'A''1' in the WHERE
                ' clause.
                SqlStr.Append("select [有效],[门店名称] ,[零售价] , [零售折扣],会员价,货架号  from [分店价格表] ").Append( _
                          " where [商品编号]='").Append(Spbh.Replace("'", "''")).Append("'")
                CNmain.RunSql(SqlStr.ToString, Sdr)

                If Sdr.HasRows Then
                    Do While Sdr.Read
                        ' Rows with a null store name are skipped, and stored rows for stores
                        ' absent from the list are ignored.
                        If Not IsDBNull(Sdr("门店名称")) Then
                            ' Every grid row whose store name matches is updated; under Option
                            ' Compare Text the match ignores case.
                            For jj As Integer = 0 To Dt.Rows.Count - 1
                                If Dt.Rows(jj).Item("门店名称") = Sdr("门店名称") Then
                                    Dt.Rows(jj).Item("有效") = OC_DbFiledVal_Ret_BooleanVal(Sdr("有效"))
                                    Dt.Rows(jj).Item("零售价") = OC_DbFiledVal_Ret_DecimalVal(Sdr("零售价"))
                                    Dt.Rows(jj).Item("零售折扣") = OC_DbFiledVal_Ret_DecimalVal(Sdr("零售折扣"))
                                    Dt.Rows(jj).Item("会员价") = OC_DbFiledVal_Ret_DecimalVal(Sdr("会员价"))
                                    Dt.Rows(jj).Item("货架号") = OC_DbFiledVal_Ret_StrVal(Sdr("货架号"))
                                End If
                            Next

                        End If

                    Loop
                End If
            Catch ex As Exception
                ' On failure the grid is not rebound and keeps its earlier contents. Finally still
                ' closes the reader.
                MsgBox("装入分店价格表失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Exit Sub
            Finally

                If Not IsNothing(Sdr) Then
                    Sdr.Close()

                End If
            End Try


        End If

        ' Class_SQLRD_DT_DGV binds Dt to the grid without a reader, sum row or table name, and
        ' column sorting is then disabled.
        Dim SHcls As New Class_SQLRD_DT_DGV()
        SHcls.T_SQLreader = Nothing
        SHcls.T_Dt = Dt
        SHcls.T_Dgv = DGVStoreNamejg
        SHcls.T_Add_NO = True
        SHcls.T_RowHeadersVisible = False
        SHcls.T_Sumcol_Text = ""
        SHcls.T_Sumcol_hjcols = New String() {}
        SHcls.T_table_Name = ""
        SHcls.OC_Dt_To_Dgv()
        SHcls.OC_Close_DGV_Sort(-1)

        ' Only the row number and store name columns are locked; validity, prices, discount and
        ' shelf stay editable.
        DGVStoreNamejg.ReadOnly = False
        DGVStoreNamejg.Columns("序号").ReadOnly = True
        DGVStoreNamejg.Columns("门店名称").ReadOnly = True
    End Sub
    Private Sub DGVStoreNamejg_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGVStoreNamejg.CellValidating
        ' Validates each cell as it is left. A rejected value cancels the move and keeps focus in
        ' the cell.
        Select Case DGVStoreNamejg.Columns(e.ColumnIndex).Name.ToString
            Case "零售价", "会员价"
                Try
                    ' Text longer than 10 characters is refused before conversion; "12345678.90"
                    ' has 11 and is rejected.
                    If e.FormattedValue.ToString.Length > 10 Then
                        MessageBox.Show("录入的值过大，请检查！")
                        e.Cancel = True
                        Exit Sub
                    End If
                    ' CDec throws on empty or non-numeric text, which is caught as a non-number
                    ' error; a valid value is written back as a Decimal.
                    Dim tmp_Val As Decimal = CDec(e.FormattedValue.ToString)
                    DGVStoreNamejg.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = tmp_Val

                Catch ex As Exception
                    MsgBox("要求录入数字！", MsgBoxStyle.Information)
                    e.Cancel = True
                End Try
            Case "零售折扣"

                Try

                    Dim tmp_Val As Decimal = CDec(e.FormattedValue.ToString)
                    ' The discount must lie in 0–1 inclusive: 0.85 passes, 1.2 is refused.
                    If tmp_Val < 0 Or tmp_Val > 1 Then
                        MsgBox("折扣值范围要求:0 - 1", MsgBoxStyle.Information)
                        e.Cancel = True
                        Exit Sub
                    End If
                    DGVStoreNamejg.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = tmp_Val
                Catch ex As Exception
                    MsgBox("要求录入数字！", MsgBoxStyle.Information)
                    e.Cancel = True
                End Try
        End Select


    End Sub

    Private Sub DGVStoreNamejg_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DGVStoreNamejg.Scroll
        ' The overlay combo keeps the position of the cell it was placed on, so scrolling hides
        ' it.
        cmbStoreName_hjh.Visible = False
    End Sub

    Private Sub DGVStoreNamejg_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DGVStoreNamejg.ColumnWidthChanged
        ' A column width change moves the cell away from the combo's fixed rectangle, so the combo
        ' is hidden.
        cmbStoreName_hjh.Visible = False
    End Sub

    Private Sub DGVStoreNamejg_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVStoreNamejg.CurrentCellChanged
        Try
            ' If CurrentCell or its value is Nothing, the exception is swallowed and the combo
            ' keeps its previous state.
            If DGVStoreNamejg.Columns(DGVStoreNamejg.CurrentCell.ColumnIndex).Name = "货架号" Then
                Dim Rect As Rectangle = Me.DGVStoreNamejg.GetCellDisplayRectangle(DGVStoreNamejg.CurrentCell.ColumnIndex, DGVStoreNamejg.CurrentCell.RowIndex, True)
                Dim tmp_str As String = DGVStoreNamejg.CurrentCell.Value.ToString
                cmbStoreName_hjh.Text = DGVStoreNamejg.CurrentCell.Value.ToString
                ' The cell rectangle is relative to the grid, which is the combo's parent, so the
                ' combo sits exactly over the 货架号 cell.
                cmbStoreName_hjh.Location = New Point(Rect.Left, Rect.Top)
                cmbStoreName_hjh.Width = Rect.Width
                cmbStoreName_hjh.Height = Rect.Height
                cmbStoreName_hjh.Visible = True
                cmbStoreName_hjh.Focus()

            Else
                cmbStoreName_hjh.Visible = False
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
