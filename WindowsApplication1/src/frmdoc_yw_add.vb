' Lets the user choose a style number (Khao), shows that style's goods, and collects quantities
' per color and size, handing the result back through Innum and In_data. The grid has two modes: a
' manual grid (optdisp_man) with one color column plus one column per size in SysVal_Cm_Info, and
' a used list (optdisp_use) of the color/size/goods-code rows that already exist for the style,
' with stock. LoadDoc is the common refresh: Shown, Enter in txtKhao and the return from each
' helper dialog all call it, and it fills the header controls from SP.Spxx before rebuilding the
' grid for the current mode. BtnOk_Click builds the output, creating missing goods through a
' hidden FrmDOC in manual mode, and sets DialogResult to OK. Option Compare Text makes every
' string comparison below, including column-name checks, case-insensitive.
Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyYgxx
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal
Public Class frmdoc_Yw_add     '---调用方法: 创建 frmdoc_Yw_add 的实例  传要处理的业务 获取 frmdoc_Yw_add.Innum  frmdoc_Yw_add.in_data()

    ''' <summary>
    ''' Index of the last filled In_data entry, so the item count is Innum + 1; -1 means nothing was
    ''' entered. BtnOk_Click resets it before each build.
    ''' </summary>
    Public Innum As Long = -1
    Public In_data() As _In_data
    ''' <summary>
    ''' One output line: spbh comes from the 商品编号 column or a composed code, sl from the quantity,
    ''' dj from Txtjhj or Txtpfj depending on Ywlx, and zk from the visible discount box or 1.
    ''' </summary>
    Public Structure _In_data
        Dim spbh As String
        Dim sl As Decimal
        Dim dj As Decimal
        Dim zk As Decimal
    End Structure

    ''' <summary>
    ''' Passed to frmlb and LB_Add so category lookups and additions target the goods category list.
    ''' </summary>
    Dim Item_Type As String = "商品"
    Dim Khao As String = ""
    Dim Ywlx As String = ""
    Dim Zk_Flag As Boolean = False
    ''' <summary>
    ''' Shared state for the whole form: Spxx holds the header record loaded by LoadDoc, and
    ''' Khao_Ys_Cm_Spbh_Kcsl holds the rows for the used-mode grid; lookup calls in the click and
    ''' color handlers also go through it.
    ''' </summary>
    Dim SP As New Class_SP
    Dim Ckname As String = ""

    Public Sub New(ByVal _Khao As String, ByVal _Ywlx As String, ByVal _Zk_Flag As Boolean, ByVal _Ckname As String)
        InitializeComponent()
        MyProg.Mdl_公共子程序.SetIcon(Me)
        Ywlx = _Ywlx
        Zk_Flag = _Zk_Flag

        Khao = _Khao
        Ckname = _Ckname

        ' Both discount boxes start hidden and at most one is shown below. Their Visible state
        ' later decides in BtnOk_Click whether zk is read from the box or left at 1.
        txtjhzk.Visible = False : lbjhzk.Visible = False : txtpfzk.Visible = False : lbpfzk.Visible = False
        Select Case Ywlx
            Case YwDj_Type.Jh_ydd, YwDj_Type.Jh_cjtzd, YwDj_Type.Jh_zsd
                If _Zk_Flag Then
                    txtjhzk.Visible = True : lbjhzk.Visible = True
                End If
            Case YwDj_Type.pf_cjtzd, YwDj_Type.Pf_ydd, YwDj_Type.Pf_zsd
                If _Zk_Flag Then
                    txtpfzk.Visible = True : lbpfzk.Visible = True
                End If
            Case Else
        End Select

        lbyscm_info.Text = ""

        txtKhao.Text = ""
        Txtspmc.Text = ""

        ' Fills the lookup combos before LoadDoc assigns their Text from the loaded record.
        Fill_Splb(CmbLb)
        Fill_Cd(Cmbcd)
        Fill_Pp(cmbpp)
        Fill_spjj(cmbjj)
        Fill_Dw(CmbDw)
        Fill_Hjh(Cmbhjh)
        Txtlszk.Text = "1.0000"
        txtpfzk.Text = "1.0000"
        txtjhzk.Text = "1.0000"
    End Sub

    ''' <summary>
    ''' Function-key shortcuts. Each one acts only when its target control is both enabled and
    ''' visible, so keys for hidden controls do nothing.
    ''' </summary>
    Private Sub frmdoc_Yw_add_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1

                If txtKhao.Enabled And txtKhao.Visible Then
                    txtKhao.Focus()
                End If
            Case Keys.F2
                If optdisp_man.Enabled And optdisp_man.Visible Then
                    optdisp_man.Checked = True
                End If
            Case Keys.F3
                If optdisp_use.Enabled And optdisp_use.Visible Then
                    optdisp_use.Checked = True
                End If
            Case Keys.F4
                If BtnLb_GEt.Visible And BtnLb_GEt.Enabled Then
                    ' Handlers are called directly with Nothing as the event args; none of them
                    ' reads e.
                    BtnLb_GEt_Click(Me, Nothing)
                End If
            Case Keys.F5
                If BtnOk.Enabled And BtnOk.Visible Then
                    BtnOk_Click(Me, Nothing)
                End If
            Case Keys.F8
                If btndoc.Visible And btndoc.Enabled Then
                    btndoc_Click(Me, Nothing)
                End If
            Case Keys.F9
                If btndoc_Khao.Visible And btndoc_Khao.Enabled Then
                    btndoc_Khao_Click(Me, Nothing)
                End If
            Case Keys.Escape
                Me.Close()
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Opens the category picker. On OK the list is refilled and the picked node selected; on
    ''' cancel the list is still refilled, and the earlier text is kept only if it is still in
    ''' SysVal_Splb_name, otherwise cleared. Exceptions are swallowed and focus always returns to
    ''' CmbLb.
    ''' </summary>
    Private Sub BtnLb_GEt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLb_GEt.Click
        Dim LB As frmlb ' 与该控件对应的类别控件
        Dim old_selecttext As String
        Try
            LB = New frmlb
            If IsNothing(LB) OrElse LB.IsDisposed Then Exit Try
            LB.Set_Item_Type = Item_Type
            LB.Allow_Edit = False
            If LB.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Fill_Splb(CmbLb)
                CmbLb.Text = LB.Get_SelectNode_Text
            Else
                old_selecttext = CmbLb.Text
                Fill_Splb(CmbLb)
                If Check_arr_samp_strval(SysVal_Splb_name, old_selecttext) Then
                    CmbLb.Text = old_selecttext
                Else
                    CmbLb.Text = ""
                End If
            End If
            LB.Dispose()
        Catch ex As Exception : Finally : CmbLb.Focus()
        End Try
    End Sub
    ''' <summary>
    ''' Loads the style passed to the constructor once the form is on screen, then sets the
    ''' new-goods checkbox from the stored setting for this business type.
    ''' </summary>
    Private Sub frmdoc_Yw_add_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        LoadDoc(Khao)
        txtKhao.Focus()
        Set_chknew()
    End Sub

    ''' <summary>
    ''' Loads the header record for a style: an empty style or one with no goods codes gives an
    ''' initialized blank record, otherwise the first goods code returned is read. It then copies
    ''' the record into the controls and rebuilds the grid. Any exception is shown in a message box
    ''' and the function returns False.
    ''' </summary>
    Private Function LoadDoc(ByVal Khao As String) As Boolean
        Try
            If Khao = "" Then
                SP.SP_Init(SP.Spxx)
            Else
                Dim Spbh() As String
                Spbh = SP.Get_Spbh_From_Khao(Khao)
                If Spbh Is Nothing Then
                    SP.SP_Init(SP.Spxx)
                Else
                    SP.SP_Read(Spbh(0), False)
                End If
            End If

            txtKhao.Text = Khao
            Txtspmc.Text = SP.Spxx.Spmc
            CmbLb.Text = SP.Spxx.Lb
            Cmbcd.Text = SP.Spxx.Cd
            cmbpp.Text = SP.Spxx.Pp
            TxtTxm.Text = SP.Spxx.Txm
            CmbDw.Text = SP.Spxx.Dw
            Cmbhjh.Text = SP.Spxx.Hjh
            cmbjj.Text = SP.Spxx.Jj
            Txtdpj.Text = SP.Spxx.Dpj.ToString(LOA_Str_dj_xsd)
            Txtlsj.Text = SP.Spxx.Lsj.ToString(LOA_Str_dj_xsd)
            Txtlszk.Text = SP.Spxx.Lszk.ToString(OC_format_ZK_Xsd)
            Txthyj.Text = SP.Spxx.Hyj.ToString(LOA_Str_dj_xsd)
            Txtpfj.Text = SP.Spxx.Pfj.ToString(LOA_Str_dj_xsd)
            ' Wholesale and purchase discounts are reset to 1 on every load rather than taken from
            ' the record, unlike Txtlszk.
            txtpfzk.Text = "1.0000"
            Txtjhj.Text = SP.Spxx.Jhj.ToString(LOA_Str_dj_xsd)
            txtjhzk.Text = "1.0000"
            Chkjfsp_flag.Checked = SP.Spxx.Jfsp_Flag
            Chkfdsp_flag.Checked = SP.Spxx.Fdsp_Flag
            Chktjsp_flag.Checked = SP.Spxx.Tjsp_Flag

            '录入商品的所有颜色与尺码
            If optdisp_man.Checked Then
                ' The manual mode shows an empty grid for new entry; the used mode lists the
                ' existing color/size rows of the style in txtKhao.
                Disp_Dgv_ALLYsCM()
            Else
                '根据该单号已经使用的颜色尺码录入
                Disp_Dgv_Khao_UseYsCm(txtKhao.Text)
            End If

            ' The blank item lets a color cell be cleared; DropDownList limits input to listed
            ' colors. The combo stays hidden until a color cell becomes current.
            Fill_Ys(Me.CmbYs)
            CmbYs.Items.Add("")
            CmbYs.DropDownStyle = ComboBoxStyle.DropDownList
            CmbYs.Visible = False
            DGV.ReadOnly = False

            ' Resets every cell to white, clearing the Gainsboro marks set by
            ' Set_ys_cm_Use_Set_BKcolor for the previous style.
            Dim R, C As Integer
            For R = 0 To DGV.Rows.Count - 1
                For C = 0 To DGV.Columns.Count - 1
                    DGV.Rows(R).Cells(C).Style.BackColor = Color.White
                Next
            Next
            Return True
        Catch ex As Exception
            MessageBox.Show("显示商品信息失败!" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds the manual grid: column 0 is 颜色 and each entry of SysVal_Cm_Info adds a size column
    ''' headed by its mc. CmbYs is re-added to the grid's controls because Disp_Dgv_Khao_UseYsCm
    ''' clears them.
    ''' </summary>
    Private Sub Disp_Dgv_ALLYsCM() '展示所有的颜色尺码
        lbinput_readme.Visible = True
        DGV.DataSource = Nothing
        DGV.Controls.Clear()
        DGV.Controls.Add(CmbYs)
        '定义一个DataTable
        Dim DT As New DataTable
        Dim DR As DataRow

        With DT
            .Columns.Add("颜色", GetType(System.String))
            Dim I, J, K As Integer
            For I = 0 To SysVal_Cm_Info.GetUpperBound(0)
                .Columns.Add(SysVal_Cm_Info(I).mc, GetType(System.String))
            Next
            ' Adds 21 blank rows (K from 0 to 20) for the user to fill.
            For K = 0 To 20
                DR = DT.NewRow
                DT.Rows.Add(DR)
            Next
            DGV.DataSource = DT
            ' Starts at 1 so the color column keeps its default width and format; only size
            ' columns are sized and formatted as numbers.
            For J = 1 To DGV.Columns.Count - 1
                DGV.Columns(J).Width = 60
                DGV.Columns(J).DefaultCellStyle.Format = OC_format_Num
                DGV.Columns(J).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                DGV.Columns(J).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next J
        End With
        ' Leaves no cell selected, so the color combo does not pop up as soon as the grid is
        ' shown.
        DGV.CurrentCell = Nothing
        PannewAddSp.Visible = True
    End Sub
    ''' <summary>
    ''' Builds the used-mode grid from the lookup on txtKhao.Text: one row per existing
    ''' color/size/goods code, with stock and an editable quantity.
    ''' </summary>
    Private Sub Disp_Dgv_Khao_UseYsCm(ByVal Khao As String)
        lbinput_readme.Visible = False
        ' Fills SP.Khao_Ys_Cm_Spbh_Kcsl, which the loop below reads.
        SP.Get_All_Ys_Cm_Spbh_Kcsl_From_Khao(txtKhao.Text)
        '定义一个DataTable
        Dim DT As New DataTable
        Dim DR As DataRow
        Dim SQLRD_DT_DGV As Class_SQLRD_DT_DGV
        With DT
            .Columns.Add("序号", GetType(System.Int32))
            .Columns.Add("颜色", GetType(System.String))
            .Columns.Add("尺码", GetType(System.String))
            .Columns.Add("数量", GetType(System.Decimal))
            .Columns.Add("商品编号", GetType(System.String))
            .Columns.Add("库存", GetType(System.Decimal))

            Dim i, ii As Integer
            ' When the lookup returns Nothing the grid gets the columns but no rows.
            If Not IsNothing(SP.Khao_Ys_Cm_Spbh_Kcsl) Then
                For i = 0 To SP.Khao_Ys_Cm_Spbh_Kcsl.GetUpperBound(0)
                    DR = DT.NewRow
                    DR("序号") = i + 1
                    DR("颜色") = SP.Khao_Ys_Cm_Spbh_Kcsl(i).Ys
                    DR("尺码") = SP.Khao_Ys_Cm_Spbh_Kcsl(i).Cm
                    ' Quantities start at 0; BtnOk_Click skips every row still at 0.
                    DR("数量") = 0
                    DR("商品编号") = SP.Khao_Ys_Cm_Spbh_Kcsl(i).Spbh
                    DR("库存") = SP.Khao_Ys_Cm_Spbh_Kcsl(i).Kcsl
                    DT.Rows.Add(DR)
                Next i
            End If
            ' Clearing the controls also removes CmbYs from the grid, so the color combo is not
            ' placed here.
            DGV.DataSource = Nothing
            DGV.Controls.Clear()
            DGV.DataSource = DT
            Dim mc As String
            For ii = 0 To DGV.Columns.Count - 1
                mc = DGV.Columns(ii).Name
                If mc = "序号" Then
                    DGV.Columns(ii).Width = 50
                    DGV.Columns(ii).DefaultCellStyle.Format = OC_format_Num
                    DGV.Columns(ii).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DGV.Columns(ii).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                ElseIf mc = "颜色" OrElse mc = "尺码" Then
                    DGV.Columns(ii).Width = 80
                    DGV.Columns(ii).DefaultCellStyle.Format = ""
                    DGV.Columns(ii).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DGV.Columns(ii).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                ElseIf mc = "商品编号" Then
                    DGV.Columns(ii).Width = 120
                    DGV.Columns(ii).DefaultCellStyle.Format = ""
                    DGV.Columns(ii).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DGV.Columns(ii).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                ElseIf mc = "库存" OrElse mc = "数量" Then
                    DGV.Columns(ii).Width = 80
                    DGV.Columns(ii).DefaultCellStyle.Format = OC_format_Num
                    DGV.Columns(ii).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DGV.Columns(ii).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                End If
            Next ii
        End With
        PannewAddSp.Visible = False
        DGV.ReadOnly = False
        ' Only 数量 stays editable; the rest describe the existing goods.
        DGV.Columns("序号").ReadOnly = True
        DGV.Columns("库存").ReadOnly = True
        DGV.Columns("颜色").ReadOnly = True
        DGV.Columns("尺码").ReadOnly = True
        DGV.Columns("商品编号").ReadOnly = True
        SQLRD_DT_DGV = New Class_SQLRD_DT_DGV
        SQLRD_DT_DGV.Dgv_Set_Allow_Edit_Col_BackColor(DGV)
    End Sub
    ''' <summary>
    ''' Checks edits to the 数量 column: non-numeric text or a value above OC_Max_Val cancels the edit
    ''' with a message, otherwise the cell is set to the parsed decimal. A conversion failure is
    ''' caught and also cancels.
    ''' </summary>
    Private Sub DGV_CellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        If DGV.ReadOnly Then Exit Sub
        If DGV.CurrentCell Is Nothing Then Exit Sub
        Dim R As Integer
        R = e.RowIndex
        Dim Dgv_UserEv_Value_Col_Name As String
        Dgv_UserEv_Value_Col_Name = DGV.Columns(e.ColumnIndex).Name.ToString '列名
        If Dgv_UserEv_Value_Col_Name = "数量" Then '---------------------------
            Try
                ''''------- 数量只能输入数字
                If Not IsNumeric(e.FormattedValue.ToString()) Then
                    e.Cancel = True
                    MsgBox("要求录入数字！", MsgBoxStyle.Information)
                    Exit Sub
                End If

                '--防止数据过长-------------
                Dim Dgv_UserEv_Value_Col_Name_001 As String
                Dgv_UserEv_Value_Col_Name_001 = DGV.Columns(e.ColumnIndex).Name.ToString '列名
                If Dgv_UserEv_Value_Col_Name_001 = "数量" Then '----------
                    If CDec(e.FormattedValue.ToString()) > OC_Max_Val Then
                        MsgBox("您录入的数值过大，请检查！")
                        e.Cancel = True
                        Exit Sub
                    Else
                        ' Writes the parsed decimal back so later reads see a number rather than
                        ' the typed text.
                        DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = CDec(e.FormattedValue.ToString())
                    End If
                End If
                '---------------------------------
            Catch ex As Exception
                e.Cancel = True
                MsgBox("要求录入数字！", MsgBoxStyle.Information)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' In manual mode, shows whether the clicked color/size of the current style already has a
    ''' goods code, and if so its stock in warehouse Ckname. The used mode hides the label, since
    ''' its rows already show stock.
    ''' </summary>
    Private Sub DGV_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellClick
        If optdisp_use.Checked Then
            lbyscm_info.Visible = False
            Exit Sub
        End If
        lbyscm_info.Visible = True
        lbyscm_info.Text = ""
        If DGV.CurrentCell Is Nothing Then Exit Sub
        Dim ys, cm, khao, spbh As String
        Dim KC As Decimal
        ys = DGV.CurrentRow.Cells(0).Value.ToString
        ' The size is the header text of the clicked column, which in the manual grid is a size
        ' name from SysVal_Cm_Info.
        cm = DGV.Columns(DGV.CurrentCell.ColumnIndex).HeaderText
        khao = txtKhao.Text
        If khao = "" Then Exit Sub
        If ys = "" Then Exit Sub
        spbh = SP.Get_Spbh_From_Khao_Ysmc_Cmmc(khao, ys, cm)
        If spbh = "" Then
            lbyscm_info.Text = "【未使用】"
        Else
            KC = SP.Get_SP_KCSL(spbh, Ckname)
            lbyscm_info.Text = "【库存:" & KC.ToString(OC_format_Num) & "】"
        End If
    End Sub
    ''' <summary>
    ''' Places the color combo exactly over the current cell when it is in the 颜色 column, and hides
    ''' it elsewhere. Any failure, such as no current cell or no 颜色 column, is swallowed.
    ''' </summary>
    Private Sub DGV_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.CurrentCellChanged
        Try
            If DGV.ReadOnly Then
                Exit Sub
            End If
            Dim index As Integer = DGV.CurrentCell.ColumnIndex
            If index = DGV.Columns("颜色").Index Then
                ' The rectangle is relative to the grid, which matches CmbYs because the combo is
                ' one of the grid's child controls.
                Dim r As Rectangle = DGV.GetCellDisplayRectangle(DGV.CurrentCell.ColumnIndex, DGV.CurrentCell.RowIndex, True)
                Dim strValue As String = DGV.CurrentCell.Value.ToString()
                ' Setting Text also fires Cmbys_TextChanged, which writes the same value back to
                ' the cell and recolors the row.
                Me.CmbYs.Text = DGV.CurrentCell.Value.ToString()
                Me.CmbYs.Location = New Point(r.Left, r.Top)
                '根据列的大小改变Combobox的大小使它对齐
                Me.CmbYs.Width = r.Width
                Me.CmbYs.Height = r.Height
                '把DataGridView的字体显示给Combobox
                Me.CmbYs.Font = Me.DGV.DefaultCellStyle.Font
                CmbYs.Visible = True
                CmbYs.Focus()
            Else
                CmbYs.Visible = False
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Builds the output. In used mode each row with a nonzero quantity becomes one entry. In
    ''' manual mode each nonzero size cell becomes one entry, and goods missing for that
    ''' style/color/size are created first when chknewAddSp is checked. DialogResult is set to OK
    ''' only if the whole loop finishes.
    ''' </summary>
    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        Innum = -1
        In_data = Nothing
        If optdisp_use.Checked Then
            Dim dgvr As DataGridViewRow
            Dim spbh As String
            Dim SL As Decimal
            For Each dgvr In DGV.Rows
                spbh = dgvr.Cells("商品编号").Value.ToString
                SL = OC_DbFiledVal_Ret_DecimalVal(dgvr.Cells("数量").Value.ToString)
                If SL = 0 Then Continue For
                Innum = Innum + 1
                ' The array grows by one per entry, so its length always equals Innum + 1.
                ReDim Preserve In_data(Innum)
                In_data(Innum).spbh = spbh
                In_data(Innum).sl = SL
                In_data(Innum).dj = 0
                In_data(Innum).zk = 1
                ' The business-type group picks the price box; other types keep dj 0 and zk 1.
                ' Example: a Pf_ydd type with Txtpfj "25.00" and a visible txtpfzk "0.9000" gives
                ' dj 25 and zk 0.9.
                Select Case Ywlx
                    Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd, YwDj_Type.Jh_ydd
                        In_data(Innum).dj = OC_DbFiledVal_Ret_DecimalVal(Txtjhj.Text)
                        If txtjhzk.Visible Then In_data(Innum).zk = OC_DbFiledVal_Ret_DecimalVal(txtjhzk.Text)
                    Case YwDj_Type.pf_cjtzd, YwDj_Type.Pf_ydd, YwDj_Type.Pf_zsd
                        In_data(Innum).dj = OC_DbFiledVal_Ret_DecimalVal(Txtpfj.Text)
                        If txtpfzk.Visible Then In_data(Innum).zk = OC_DbFiledVal_Ret_DecimalVal(txtpfzk.Text)
                End Select

            Next dgvr
        Else
            If Check_val() = False Then Exit Sub
            Dim Frm As FrmDOC
            Dim Ys, cm As String
            Dim dgvr As DataGridViewRow
            Dim Ii As Integer, Ys_Val, Cm_val As String, SL_val As Decimal
            Dim Spbh As String, Check As Boolean
            ' One hidden FrmDOC is reused for every new goods item: header fields are copied once,
            ' then each missing cell sets the code, color and size and calls Save_Add. Finally
            ' disposes it on every exit path.
            Frm = New FrmDOC("", True)
            If IsNothing(Frm) OrElse Frm.IsDisposed Then Exit Sub
            Try
            Frm.txtKhao.Text = txtKhao.Text
            Frm.Txtspmc.Text = Txtspmc.Text
            Frm.CmbLb.Text = CmbLb.Text
            Frm.Cmbcd.Text = Cmbcd.Text
            Frm.cmbpp.Text = cmbpp.Text
            Frm.TxtTxm.Text = TxtTxm.Text
            Frm.CmbDw.Text = CmbDw.Text
            Frm.Cmbhjh.Text = Cmbhjh.Text
            Frm.cmbjj.Text = cmbjj.Text
            Frm.Txtdpj.Text = Txtdpj.Text
            Frm.Txtlsj.Text = Txtlsj.Text
            Frm.Txthyj.Text = Txthyj.Text
            Frm.Txtlszk.Text = Txtlszk.Text
            Frm.Txtjhj.Text = Txtjhj.Text
            Frm.Txtpfj.Text = Txtpfj.Text
            Frm.Chkfdsp_flag.Checked = Chkfdsp_flag.Checked
            Frm.Chkjfsp_flag.Checked = Chkjfsp_flag.Checked
            Frm.Chktjsp_flag.Checked = Chktjsp_flag.Checked
            Frm.Chkstop_flag.Checked = False
            '
            If Check_DGV_ColVal_Repeat_Flag(Me.DGV, "颜色") Then
                MessageBox.Show("颜色不可以有相同的!")
                Exit Sub
            End If
            For Each dgvr In DGV.Rows
                For Ii = 0 To DGV.Columns.Count - 1
                    If DGV.Columns(Ii).Name = "颜色" Then Continue For
                    ' Every non-color cell of every row is checked; cells converting to 0 are
                    ' skipped, so blank rows add nothing.
                    SL_val = OC_DbFiledVal_Ret_DecimalVal(dgvr.Cells(Ii).Value.ToString)
                    If SL_val = 0 Then Continue For
                    Ys = dgvr.Cells("颜色").Value.ToString
                    cm = DGV.Columns(Ii).Name
                    Ys_Val = GetYs_bh(Ys)
                    Cm_val = GetCm_bh(cm)
                    Spbh = SP.Get_Spbh_From_Khao_Ysmc_Cmmc(txtKhao.Text, Ys, cm)
                    ' With no existing goods code, one is composed from the style, the color code
                    ' and the size code; for example style "A1", color code "01" and size code "M"
                    ' give "A101M".
                    If Spbh = "" Then Spbh = txtKhao.Text & Ys_Val & Cm_val
                    Check = SP.is_Exist_Spbh(Spbh)
                    ' Without the new-goods option a missing code stops the whole build. Entries
                    ' already added stay in In_data, but DialogResult is not set, so the dialog
                    ' stays open.
                    If chknewAddSp.Checked = False And Check = False Then
                        MessageBox.Show("颜色:" & Ys & " , 尺码:" & cm & "对应的商品编号:" & Spbh & " 不存在,不可以操作!")
                        Exit Sub
                    End If
                    If Check = False Then
                        Frm.TxtSpbh.Text = Spbh
                        Frm.cmbys.Text = Ys
                        Frm.cmbcm.Text = cm
                        ' A failed save stops the build in the same way, leaving the dialog open.
                        If Not Frm.Save_Add(False, False) Then Exit Sub
                    End If
                    Innum = Innum + 1
                    ReDim Preserve In_data(Innum)
                    In_data(Innum).spbh = Spbh
                    In_data(Innum).sl = SL_val
                    In_data(Innum).dj = 0
                    In_data(Innum).zk = 1
                    Select Case Ywlx
                        Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd, YwDj_Type.Jh_ydd
                            In_data(Innum).dj = OC_DbFiledVal_Ret_DecimalVal(Txtjhj.Text)
                            If txtjhzk.Visible Then In_data(Innum).zk = OC_DbFiledVal_Ret_DecimalVal(txtjhzk.Text)
                        Case YwDj_Type.pf_cjtzd, YwDj_Type.Pf_ydd, YwDj_Type.Pf_zsd
                            In_data(Innum).dj = OC_DbFiledVal_Ret_DecimalVal(Txtpfj.Text)
                            If txtpfzk.Visible Then In_data(Innum).zk = OC_DbFiledVal_Ret_DecimalVal(txtpfzk.Text)
                    End Select

                Next Ii
            Next dgvr
            Finally
                Frm.Dispose()
            End Try
        End If
        Me.DialogResult = DialogResult.OK
    End Sub
    ''' <summary>
    ''' Checks the new-goods box when Ywlx appears anywhere in the comma-separated setting. IndexOf
    ''' is a substring match, so a type contained in another listed type also counts.
    ''' </summary>
    Private Sub Set_chknew()
        Dim str$
        str = LOC_Str_Input_Khao_NewSp_Ywlx
        If str.IndexOf(Ywlx) >= 0 Then
            chknewAddSp.Checked = True
        Else
            chknewAddSp.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Adds or removes Ywlx in the comma list and saves it under 输入款号新增商品. Removing tries "Ywlx,"
    ''' first and then bare Ywlx, so "A,B" without A becomes "B"; adding appends ",Ywlx", so "A,B"
    ''' plus C becomes "A,B,C".
    ''' </summary>
    Private Sub Update_chknew()
        Dim str$
        str = LOC_Str_Input_Khao_NewSp_Ywlx
        If chknewAddSp.Checked = False Then
            If str.IndexOf(Ywlx) >= 0 Then
                str = str.Replace(Ywlx & ",", "")
                str = str.Replace(Ywlx, "")
            End If
        Else
            If str.IndexOf(Ywlx) < 0 Then
                str = str & "," & Ywlx
            End If
        End If
        LOC_Str_Input_Khao_NewSp_Ywlx = str
        Mdl_读系统表.write_gsxx_simp_para("输入款号新增商品", LOC_Str_Input_Khao_NewSp_Ywlx)
    End Sub
    ''' <summary>
    ''' Shared key handler for the header controls. Proc_Cmb_Key reports the move direction as "up"
    ''' or "down", and Enter in a non-empty txtKhao reloads that style.
    ''' </summary>
    Private Sub focusmove_Keydown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKhao.KeyDown, txtjhzk.KeyDown, txtpfzk.KeyDown, TxtTxm.KeyDown, cmbpp.KeyDown, CmbDw.KeyDown, cmbjj.KeyDown, CmbLb.KeyDown, Txtspmc.KeyDown, CmbYs.KeyDown, Txtpfj.KeyDown, Txtlszk.KeyDown, Txtjhj.KeyDown, Txthyj.KeyDown, Txtdpj.KeyDown, Txtlsj.KeyDown, Cmbhjh.KeyDown, Chktjsp_flag.KeyDown, Chkjfsp_flag.KeyDown, Chkfdsp_flag.KeyDown, Cmbcd.KeyDown
        Dim wdz As String
        wdz = Proc_Cmb_Key(Me, sender, e)
        If wdz = "up" Then
            Select Case sender.Name.ToUpper
                Case "txtkhao".ToUpper
                    txtKhao.Focus()
            End Select
        End If
        If e.KeyCode = Keys.Enter Then
            If sender.Name.ToUpper = txtKhao.Name.ToUpper Then
                '从表里提取所有的颜色尺码并展示
                If txtKhao.Text <> "" Then
                    LoadDoc(txtKhao.Text)
                End If
            End If
        End If
        If wdz = "down" Then
            Select Case sender.Name.ToUpper
                Case txtKhao.Name.ToUpper
                    ' An empty style sends focus to the style finder button rather than the name
                    ' box.
                    If txtKhao.Text = "" Then
                        BtnSelect_Khao.Focus()
                    Else
                        Txtspmc.Focus()
                    End If
                Case "txttxm".ToUpper
                    ' Passes the text through OC_Str_Rules when leaving these fields downward.
                    TxtTxm.Text = OC_Str_Rules(TxtTxm.Text)
                Case "txtspmc".ToUpper
                    Txtspmc.Text = OC_Str_Rules(Txtspmc.Text)
                Case "txtkao".ToUpper
                Case "cmblb".ToUpper
                    CmbLb.Text = OC_Str_Rules(CmbLb.Text)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' In manual mode, colors each cell of row R gray when style, row color and column header
    ''' resolve to an existing goods code, and white otherwise. Bounds and state checks return
    ''' early, so calls with a stale or negative row do nothing.
    ''' </summary>
    Private Sub Set_ys_cm_Use_Set_BKcolor(ByVal R As Integer)
        Dim ys, cm, khao, spbh As String
        If optdisp_use.Checked Then Exit Sub
        If txtKhao.Text = "" Then Exit Sub
        If DGV.DataSource Is Nothing Then Exit Sub
        If R < 0 Then Exit Sub
        If R > DGV.Rows.Count - 1 Then Exit Sub
        '
        khao = txtKhao.Text
        ys = DGV.Rows(R).Cells(0).Value.ToString
        Dim C As Integer
        For C = 0 To DGV.Columns.Count - 1
            cm = DGV.Columns(C).HeaderText
            spbh = SP.Get_Spbh_From_Khao_Ysmc_Cmmc(khao, ys, cm)
            If spbh <> "" Then '已经使用过的颜色尺码
                DGV.Rows(R).Cells(C).Style.BackColor = Color.Gainsboro
            Else
                DGV.Rows(R).Cells(C).Style.BackColor = Color.White
            End If
        Next
    End Sub
    ''' <summary>
    ''' Pushes the picked color into the current cell and refreshes the row's used-marking.
    ''' </summary>
    Private Sub CmbYs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbYs.SelectedIndexChanged
        If IsNothing(DGV.CurrentCell) Then Exit Sub
        DGV.CurrentCell.Value = CmbYs.Text
        Set_ys_cm_Use_Set_BKcolor(DGV.CurrentCell.RowIndex)
    End Sub
    ''' <summary>
    ''' Covers typed or programmatic text changes as well as list picks, so the cell and the marking
    ''' follow any change.
    ''' </summary>
    Private Sub Cmbys_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbYs.TextChanged
        If IsNothing(DGV.CurrentCell) Then Exit Sub
        DGV.CurrentCell.Value = CmbYs.Text
        '显示是否已使用
        Set_ys_cm_Use_Set_BKcolor(DGV.CurrentCell.RowIndex)
    End Sub
    ''' <summary>
    ''' Created in code rather than in the designer and declared WithEvents so the Handles clauses
    ''' above can bind to it.
    ''' </summary>
    Private WithEvents CmbYs As New ComboBox()
    ''' <summary>
    ''' The combo sits at a fixed position, so it is hidden on scroll or column resize; the next
    ''' CurrentCellChanged places it again.
    ''' </summary>
    Private Sub dgv_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles DGV.Scroll
        CmbYs.Visible = False
    End Sub
    Private Sub dgv_ColumnWidthChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        CmbYs.Visible = False
    End Sub
    ''' <summary>
    ''' When the typed category is not in the list, offers to add it. Adding requires the 管理商品类别
    ''' permission and a successful LB_Add; the global category list is then reloaded and the combo
    ''' refilled from it. Declining clears the text.
    ''' </summary>
    Private Sub CmbLb_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbLb.Validated
        Dim I As Integer
        If CmbLb.Text = "" Then Exit Sub
        If OC_Cmb_val_ExistAndSetValAndRetTrue_NoexistRetFalse(CmbLb, CmbLb.Text) Then
            Exit Sub
        End If
        If MsgBox("您录入的类别不存在，是否要新增加？", vbYesNo) = MsgBoxResult.Yes Then
            If OC_Check_Ygqx("管理商品类别", True, "") = False Then Exit Sub
            If LB_Add(CmbLb.Text, Item_Type) = False Then Exit Sub
            SysVal_read("商品")
            CmbLb.Items.Clear()
            For I = 0 To SysVal_Splb_name.GetUpperBound(0)
                CmbLb.Items.Add(SysVal_Splb_name(I))
            Next I
            CmbLb.Focus()
        Else
            CmbLb.Text = ""
            CmbLb.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Used only by the manual path: style, name and category must be filled, and at least one
    ''' non-color cell must convert to a nonzero number.
    ''' </summary>
    Private Function Check_val() As Boolean
        If txtKhao.Text = "" Then
            MessageBox.Show("款号还没有输入!") : Return False
        End If
        If Txtspmc.Text = "" Then
            MessageBox.Show("品名还没有输入!") : Return False
        End If
        If CmbLb.Text = "" Then
            MessageBox.Show("类别还没有输入!") : Return False
        End If
        Dim Flag As Boolean = False
        Dim R, C As Integer
        For R = 0 To DGV.Rows.Count - 1
            For C = 0 To DGV.Columns.Count - 1
                If DGV.Columns(C).Name <> "颜色" Then
                    If OC_DbFiledVal_Ret_DecimalVal(DGV.Rows(R).Cells(C).Value.ToString) <> 0 Then
                        Flag = True
                        Exit For
                    End If
                End If
            Next C
            ' The inner Exit For only leaves the column loop, so the flag is needed to stop
            ' scanning rows too.
            If Flag Then Exit For
        Next R
        If Not Flag Then
            MessageBox.Show("在颜色尺码表里还没有输入数量!") : Return False
        End If
        Return True
    End Function
    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for both radio buttons on a switch, so each handler rebuilds the grid
    ''' only when its own button becomes checked.
    ''' </summary>
    Private Sub optdisp_use_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optdisp_use.CheckedChanged
        If optdisp_use.Checked Then
            Disp_Dgv_Khao_UseYsCm(txtKhao.Text)
        End If
    End Sub
    Private Sub optdisp_man_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optdisp_man.CheckedChanged
        If optdisp_man.Checked Then
            Disp_Dgv_ALLYsCM()
        End If
    End Sub
    ''' <summary>
    ''' Opens the goods editor and reloads the current style afterwards so the header and grid
    ''' reflect any saved change.
    ''' </summary>
    Private Sub btndoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndoc.Click
        Dim Fdoc As FrmDOC
        Fdoc = New FrmDOC("", True)
        If IsNothing(Fdoc) OrElse Fdoc.IsDisposed Then Exit Sub
        Fdoc.ShowDialog()
        Fdoc.Dispose()
        If txtKhao.Text <> "" Then
            LoadDoc(txtKhao.Text)
        End If
    End Sub

    ''' <summary>
    ''' Opens the style editor for the current style and reloads it afterwards.
    ''' </summary>
    Private Sub btndoc_Khao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndoc_Khao.Click
        Dim Fdoc As frmdoc_khao
        Fdoc = New frmdoc_khao(txtKhao.Text)
        If IsNothing(Fdoc) OrElse Fdoc.IsDisposed Then Exit Sub
        Fdoc.ShowDialog()
        Fdoc.Dispose()
        If txtKhao.Text <> "" Then
            LoadDoc(txtKhao.Text)
        End If
    End Sub

    ''' <summary>
    ''' Single-select goods search: the style of the first selected goods code goes into txtKhao. An
    ''' empty style shows a message and skips the reload, leaving txtKhao empty.
    ''' </summary>
    Private Sub BtnSelect_Khao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_Khao.Click
        Dim frm As frmDoc_Find
        Dim Sel_sp() As String
        Dim khao As String
        frm = New frmDoc_Find()
        frm.Set_Window_Work_State("单选")
        frm.WindowState = FormWindowState.Normal
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Sel_sp = frm.Select_SP_2
            khao = SP.Get_Khao_From_Spbh(Sel_sp(0))
            txtKhao.Text = khao
            If khao = "" Then
                MessageBox.Show("当前选中的商品款号为空!")
                frm.Dispose()
                Exit Sub
            End If
            LoadDoc(txtKhao.Text)
        End If
        frm.Dispose()
    End Sub
End Class
