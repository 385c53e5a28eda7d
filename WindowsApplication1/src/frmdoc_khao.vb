' Edits every item that shares one 款号 in a single form: the header fields (name, category, prices,
' flags) are shared, and a grid holds one row per 颜色/尺码 pair with its 商品编号 and 库存. LoadDoc fills
' the header from SP.Spxx and builds the grid, adding 50 blank rows and the 原 columns that keep
' each loaded row's starting values, so BtnOk_Click can tell new, changed and emptied rows apart.
' Two floating combo boxes sit over the current 颜色 or 尺码 cell and copy their text into it, and
' Loading_Flag stops that copying while LoadDoc runs. BtnOk_Click runs every check before the
' first write, then deletes each row through SP, or adds or changes it through a FrmDOC built for
' that row. Option Compare Text makes every string = and <> in this file case-insensitive.
Option Compare Text
Public Class frmdoc_khao
    ''' <summary>
    ''' Passed to frmlb and LB_Add as the item type when categories are picked or added.
    ''' </summary>
    Private Item_Type As String = "商品"
    ''' <summary>
    ''' 款号 given to the constructor; the Shown handler loads it, and an empty value gives a blank
    ''' form.
    ''' </summary>
    Private Khao As String = ""
    '----------------
    Private SP As New Class_SP
    '商品信息类
    '-----------------
    Private Disp_Only_Use_Flag As Boolean = False
    Public Innum As Long = -1
    Structure _In_data
        '2020.4.2 加入
        Dim spbh As String
        Dim sl As Decimal
        Dim dj As Decimal
        Dim zk As Decimal
    End Structure
    Public In_data() As _In_data
    '==================================
    Dim Loading_Flag As Boolean = False
    ''' <summary>
    '''   加入库存,批发价,会员价 可选项 2020/5/17 增加
    ''' </summary>
    ''' <param name="_Khao">款号</param>
    ''' 
    Sub New(ByVal _Khao As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Call SetIcon(Me)
        ' Saving can add, change and delete items, so all three permissions are required; if any
        ' is refused the constructor stops before Khao and the combo lists are set.
        If OC_Check_Ygqx("增加商品", True, "") = False Then
            Me.Close()
            Exit Sub
        End If
        If OC_Check_Ygqx("更改商品", True, "") = False Then
            Me.Close()
            Exit Sub
        End If
        If OC_Check_Ygqx("删除商品", True, "") = False Then
            Me.Close()
            Exit Sub
        End If

        ' Only stored here; the data is read in the Shown handler, once the form exists.
        Khao = _Khao
        Me.txtKhao.Text = ""
        Me.Txtspmc.Text = ""
        Fill_Splb(Me.CmbLb)
        Fill_Cd(Me.Cmbcd)
        Fill_Pp(Me.cmbpp)
        Fill_spjj(Me.cmbjj)
        Fill_Dw(Me.CmbDw)
        Fill_Hjh(Me.Cmbhjh)
        ' Placeholder only; LoadDoc overwrites it from SP.Spxx.Lszk when the form is shown.
        Me.Txtlszk.Text = "1.0000"

    End Sub
    ''' <summary>
    ''' Created once and placed inside DGV by LoadDoc; WithEvents lets the
    ''' SelectedIndexChanged/TextChanged handlers below write their text into the current cell.
    ''' </summary>
    Private WithEvents CmbYs As New ComboBox
    Private WithEvents CmbCm As New ComboBox
    ''' <summary>
    ''' 键盘事件处理 2020/4/26
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmdoc_Yw_add_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F3, F4 and F5 call the button handlers directly, passing Nothing as EventArgs, and only
        ' when that button is both visible and enabled, so a disabled button cannot be bypassed
        ' from the keyboard.
        Select Case e.KeyCode
            Case Keys.F1 '查寻款号
                If Me.txtKhao.Enabled = True And Me.txtKhao.Visible = True Then
                    Me.txtKhao.Focus()
                End If
            Case Keys.F3
                If Me.BtnSelect_Khao.Visible = True And Me.BtnSelect_Khao.Enabled = True Then
                    BtnSelect_Khao_Click(Me, Nothing)
                End If

            Case Keys.F4 '类别
                If BtnLb_GEt.Visible = True And BtnLb_GEt.Enabled = True Then
                    BtnLb_GEt_Click(Me, Nothing)
                End If

            Case Keys.F5 '提交保存
                If BtnOk.Enabled = True And BtnOk.Visible = True Then
                    BtnOk_Click(Me, Nothing)
                End If
            Case Keys.Escape


                Me.Close()
            Case Else

        End Select
    End Sub

    Private Sub BtnLb_GEt_Click(sender As Object, e As EventArgs) Handles BtnLb_GEt.Click
        Try

            ' The picker opens with Allow_Edit False; whatever it returns, the category list is
            ' refilled afterwards.
            Dim FrmLb_get As New frmlb()
            If FrmLb_get Is Nothing OrElse FrmLb_get.IsDisposed = True Then
                Exit Sub
            End If
            FrmLb_get.Set_Item_Type = Me.Item_Type
            FrmLb_get.Allow_Edit = False
            If FrmLb_get.ShowDialog = Windows.Forms.DialogResult.OK Then
                Fill_Splb(Me.CmbLb)
                CmbLb.Text = FrmLb_get.Get_SelectNode_Text
            Else
                Dim Old_Text = Me.CmbLb.Text
                Fill_Splb(Me.CmbLb)
                ' Fill_Splb can reset the combo text, so the old text is saved first and put back
                ' only if it is still one of the names in SysVal_Splb_name; otherwise the field is
                ' cleared.
                If Check_arr_samp_strval(SysVal_Splb_name, Old_Text) = True Then
                    CmbLb.Text = Old_Text
                Else
                    CmbLb.Text = ""
                End If

            End If
            FrmLb_get.Dispose()

            Exit Sub
        Catch ex As Exception
        Finally

            ' Finally also runs after the Exit Sub above and after a swallowed exception, so focus
            ' returns to CmbLb on every path.
            CmbLb.Focus()
        End Try

    End Sub
    Private Sub frmdoc_Yw_add_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Any load error is shown in a message box by LoadDoc; the caret is then put in txtKhao
        ' whatever the outcome.
        LoadDoc(Khao)
        txtKhao.Focus()
    End Sub
    Private Function LoadDoc(ByVal Khao As String) As Boolean
        ' Set for the whole load and reset in Finally, even after an exception, so the combo
        ' handlers go back to writing into cells.
        Loading_Flag = True

        Try

            ' An empty 款号, or one for which Get_Spbh_From_Khao returns Nothing, gets SP_Init on
            ' Spxx; otherwise the header is read from the first returned 商品编号 only, so it shows
            ' that one item's values.
            If Khao = "" Then
                SP.SP_Init(SP.Spxx)
            Else
                Dim Sp_bh_arr() As String
                Sp_bh_arr = SP.Get_Spbh_From_Khao(Khao)
                If Sp_bh_arr Is Nothing Then
                    SP.SP_Init(SP.Spxx)
                Else
                    SP.SP_Read(Sp_bh_arr(0), False)
                End If
            End If

            ' Set even when no item matched, so typing an unknown 款号 and pressing Enter starts a
            ' new 款号 with a blank header.
            txtKhao.Text = Khao
            Txtspmc.Text = SP.Spxx.Spmc
            CmbLb.Text = SP.Spxx.Lb
            Cmbcd.Text = SP.Spxx.Cd
            cmbpp.Text = SP.Spxx.Pp
            TxtTxm.Text = SP.Spxx.Txm
            CmbDw.Text = SP.Spxx.Dw
            Cmbhjh.Text = SP.Spxx.Hjh
            cmbjj.Text = SP.Spxx.Jj
            ' Prices use the LOA_Str_dj_xsd format and the discount uses OC_format_ZK_Xsd, so the
            ' decimal places shown come from those shared settings.
            Txtdpj.Text = SP.Spxx.Dpj.ToString(LOA_Str_dj_xsd)
            Txtlsj.Text = SP.Spxx.Lsj.ToString(LOA_Str_dj_xsd)
            Txtlszk.Text = SP.Spxx.Lszk.ToString(OC_format_ZK_Xsd)
            Txthyj.Text = SP.Spxx.Hyj.ToString(LOA_Str_dj_xsd)
            Txtpfj.Text = SP.Spxx.Pfj.ToString(LOA_Str_dj_xsd)
            Txtjhj.Text = SP.Spxx.Jhj.ToString(LOA_Str_dj_xsd)

            Chkjfsp_flag.Checked = SP.Spxx.Jfsp_Flag
            Chkfdsp_flag.Checked = SP.Spxx.Fdsp_Flag
            Chktjsp_flag.Checked = SP.Spxx.Tjsp_Flag

            Dim Dt As New DataTable
            Dt.Columns.Add("序号", GetType(Integer))
            Dt.Columns.Add("颜色", GetType(String))
            Dt.Columns.Add("尺码", GetType(String))
            Dt.Columns.Add("商品编号", GetType(String))
            ' The table's column order is the grid's column order, so 序号, added first, becomes
            ' column 0.
            Dt.Columns.Add("库存", GetType(Decimal))
            '-----
            '隐藏 域
            Dt.Columns.Add("原颜色", GetType(String))
            Dt.Columns.Add("原尺码", GetType(String))
            ' The 原 columns hold the values as loaded; BtnOk_Click compares against them, and an
            ' empty 原商品编号 marks a row added in this form.
            Dt.Columns.Add("原商品编号", GetType(String))

            ' Uses txtKhao.Text, which was just set to Khao, so the rows come from the same 款号 as
            ' the header.
            SP.Get_All_Ys_Cm_Spbh_Kcsl_From_Khao(Me.txtKhao.Text)
            If Not IsNothing(SP.Khao_Ys_Cm_Spbh_Kcsl) Then
                ' Each returned entry becomes one row, numbered from 1, with its 原 columns set to
                ' the same values so an untouched row reads as unchanged.
                For i As Integer = 0 To SP.Khao_Ys_Cm_Spbh_Kcsl.GetUpperBound(0)
                    Dim dtr As DataRow = Dt.NewRow
                    dtr("序号") = i + 1
                    dtr("颜色") = SP.Khao_Ys_Cm_Spbh_Kcsl(i).Ys
                    dtr("尺码") = SP.Khao_Ys_Cm_Spbh_Kcsl(i).Cm
                    dtr("商品编号") = SP.Khao_Ys_Cm_Spbh_Kcsl(i).Spbh
                    dtr("库存") = SP.Khao_Ys_Cm_Spbh_Kcsl(i).Kcsl
                    '-----
                    '隐藏 域
                    dtr("原颜色") = SP.Khao_Ys_Cm_Spbh_Kcsl(i).Ys
                    dtr("原尺码") = SP.Khao_Ys_Cm_Spbh_Kcsl(i).Cm
                    dtr("原商品编号") = SP.Khao_Ys_Cm_Spbh_Kcsl(i).Spbh

                    Dt.Rows.Add(dtr)
                Next
            End If
            ' Fifty empty rows are always appended for new entries, numbered after the loaded
            ' ones: with 3 loaded rows they are 4 to 53. Their other cells hold DBNull, which
            ' ToString turns into "".
            For j As Integer = 1 To 50
                Dim dtr As DataRow = Dt.NewRow
                dtr("序号") = Dt.Rows.Count + 1
                Dt.Rows.Add(dtr)
            Next

            ' Clearing DataSource first makes the grid regenerate its columns from the new table
            ' on every reload.
            Me.DGV.DataSource = Nothing
            Me.DGV.DataSource = Dt
            For i As Integer = 0 To Me.DGV.Columns.Count - 1
                Select Case Me.DGV.Columns(i).Name
                    Case "序号"
                        Me.DGV.Columns(i).Width = 50
                        Me.DGV.Columns(i).DefaultCellStyle.Format = OC_format_Num
                        Me.DGV.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        Me.DGV.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case "颜色", "尺码", "原颜色", "原尺码"
                        Me.DGV.Columns(i).Width = 80
                        Me.DGV.Columns(i).DefaultCellStyle.Format = ""
                        Me.DGV.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        Me.DGV.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case "商品编号", "原商品编号"
                        Me.DGV.Columns(i).Width = 120
                        Me.DGV.Columns(i).DefaultCellStyle.Format = ""
                        Me.DGV.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        Me.DGV.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case "库存"
                        Me.DGV.Columns(i).Width = 80
                        Me.DGV.Columns(i).DefaultCellStyle.Format = OC_format_Num
                        Me.DGV.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        Me.DGV.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter


                End Select
            Next

            '初始化
            '===========================
            Me.DGV.Controls.Add(CmbYs)
            ' The added "" item lets a cell be cleared; DropDownList restricts input to the listed
            ' names, and the combo stays hidden until a 颜色 or 尺码 cell becomes current.
            Fill_Ys(Me.CmbYs)
            Me.CmbYs.Items.Add("")
            Me.CmbYs.DropDownStyle = ComboBoxStyle.DropDownList
            Me.CmbYs.Visible = False

            Me.DGV.Controls.Add(CmbCm)
            Fill_Cm(Me.CmbCm)
            Me.CmbCm.Items.Add("")
            Me.CmbCm.DropDownStyle = ComboBoxStyle.DropDownList
            Me.CmbCm.Visible = False

            Me.DGV.ReadOnly = False

            ' Only 颜色, 尺码 and 商品编号 stay editable; 库存 and the 原 columns are display or bookkeeping
            ' only.
            Me.DGV.Columns("序号").ReadOnly = True
            Me.DGV.Columns("库存").ReadOnly = True
            '隐藏列 只读
            '-----
            Me.DGV.Columns("原颜色").ReadOnly = True
            Me.DGV.Columns("原尺码").ReadOnly = True
            Me.DGV.Columns("原商品编号").ReadOnly = True
            ' Sorting is turned off so the row order stays the 序号 order that BtnOk_Click quotes in
            ' its messages.
            For i As Integer = 0 To Me.DGV.Columns.Count - 1
                Me.DGV.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            ' Starts at 1, so column 0 (序号) keeps the default background although it is read-only.
            For i As Integer = 1 To Me.DGV.Columns.Count - 1
                If Me.DGV.Columns(i).ReadOnly = True Then
                    Me.DGV.Columns(i).DefaultCellStyle.BackColor = Color.WhiteSmoke

                End If
            Next

            Return True
        Catch ex As Exception
            MessageBox.Show("显示商品信息失败!" & vbCrLf & ex.Message)
            Return False
        Finally

            Loading_Flag = False
        End Try

    End Function
    Private Sub DGV_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellValueChanged
        ' Changes are ignored while the grid is hidden, and when the event carries no arguments.
        If Me.DGV.Visible = False Then Exit Sub
        If e Is Nothing Then Exit Sub
        '==================================
        '颜色,尺码other  string
        If Me.chkauto_newspbh.Checked = True Then
            If Me.DGV.Columns(e.ColumnIndex).Name = "颜色" Or Me.DGV.Columns(e.ColumnIndex).Name = "尺码" Then
                ' Only with chkauto_newspbh checked: 商品编号 is rebuilt as 款号 & 颜色 code & 尺码 code,
                ' e.g. 款号 "A1", code "02" and code "M" give "A102M". A cell holding Nothing would
                ' make ToString throw; DBNull gives "".
                Me.DGV.Rows(e.RowIndex).Cells("商品编号").Value = Me.txtKhao.Text & GetYs_bh(Me.DGV.Rows(e.RowIndex).Cells("颜色").Value.ToString) & GetCm_bh(Me.DGV.Rows(e.RowIndex).Cells("尺码").Value.ToString)
                ' If neither name maps to a code, the result equals the 款号 alone, and it is
                ' cleared instead of being kept as a 商品编号.
                If Me.DGV.Rows(e.RowIndex).Cells("商品编号").Value = Me.txtKhao.Text Then
                    Me.DGV.Rows(e.RowIndex).Cells("商品编号").Value = ""
                End If
            End If

        End If
    End Sub

    Private Sub DGV_CurrentCellChanged(sender As Object, e As EventArgs) Handles DGV.CurrentCellChanged
        Try
            If Me.DGV.ReadOnly = True Then Exit Sub
            ' CurrentCell can be Nothing, for instance while the data source is swapped; the empty
            ' Catch then ignores the exception.
            Dim ItemColIndex As Integer = Me.DGV.CurrentCell.ColumnIndex

            If ItemColIndex = Me.DGV.Columns("颜色").Index Then

                Me.CmbCm.Visible = False
                ' With cutOverflow True the rectangle is the visible part of the cell in grid
                ' client coordinates, which matches the combo being a child control of DGV.
                Dim Rt As Rectangle = Me.DGV.GetCellDisplayRectangle(Me.DGV.CurrentCell.ColumnIndex, Me.DGV.CurrentCell.RowIndex, True)
                Dim oldvalue = Me.DGV.CurrentCell.Value.ToString
                ' Setting Text raises TextChanged, which writes the same text back into the
                ' current cell.
                Me.CmbYs.Text = Me.DGV.CurrentCell.Value.ToString
                Me.CmbYs.Location = New Point(Rt.Left, Rt.Top)
                Me.CmbYs.Width = Rt.Width
                Me.CmbYs.Height = Rt.Height
                Me.CmbYs.Font = Me.DGV.DefaultCellStyle.Font
                Me.CmbYs.Visible = True
                Me.CmbYs.Focus()
            ElseIf ItemColIndex = Me.DGV.Columns("尺码").Index Then
                Me.CmbYs.Visible = False
                Dim Rt As Rectangle = Me.DGV.GetCellDisplayRectangle(Me.DGV.CurrentCell.ColumnIndex, Me.DGV.CurrentCell.RowIndex, True)
                Dim oldvalue = Me.DGV.CurrentCell.Value.ToString
                Me.CmbCm.Text = Me.DGV.CurrentCell.Value.ToString
                Me.CmbCm.Location = New Point(Rt.Left, Rt.Top)
                Me.CmbCm.Width = Rt.Width
                Me.CmbCm.Height = Rt.Height
                Me.CmbCm.Font = Me.DGV.DefaultCellStyle.Font
                Me.CmbCm.Visible = True
                Me.CmbCm.Focus()
            Else
                ' Any other column hides both overlays, so at most one combo is visible at a time.
                Me.CmbYs.Visible = False
                Me.CmbCm.Visible = False


            End If
        Catch ex As Exception
        End Try
    End Sub
    '=====================================================
    Private Function Read_doc_info(ByVal spbh As String) As FrmDOC

        ' Opens a FrmDOC and loads the existing item spbh into it through Load_Spxx; the caller
        ' owns the returned form and must Dispose it.
        Dim SP_Doc_Form As New FrmDOC("", True)
        If SP_Doc_Form Is Nothing OrElse SP_Doc_Form.IsDisposed = True Then
            Return Nothing
        End If

        SP_Doc_Form.TxtSpbh.Text = spbh
        '读取商品信息
        SP_Doc_Form.Load_Spxx(spbh, True)

        Return SP_Doc_Form


    End Function
    Private Function Write_info_To_Doc(ByRef F As FrmDOC) As Boolean
        ' ByRef: when F is Nothing a new FrmDOC is created here and handed back to the caller,
        ' which then has to dispose it.
        If F Is Nothing Then F = New FrmDOC("", True)
        If F Is Nothing OrElse F.IsDisposed = True Then
            Return False
        End If
        ' Copies every shared header field from this form, so each item of the 款号 is saved with
        ' the same name, category, prices and flags.
        F.txtKhao.Text = txtKhao.Text
        F.Txtspmc.Text = Me.Txtspmc.Text
        F.CmbLb.Text = Me.CmbLb.Text
        F.Cmbcd.Text = Me.Cmbcd.Text
        F.cmbpp.Text = Me.cmbpp.Text
        F.TxtTxm.Text = Me.TxtTxm.Text
        F.CmbDw.Text = Me.CmbDw.Text
        F.Cmbhjh.Text = Me.Cmbhjh.Text
        F.cmbjj.Text = Me.cmbjj.Text
        F.Txtdpj.Text = Me.Txtdpj.Text
        F.Txtlsj.Text = Me.Txtlsj.Text
        F.Txthyj.Text = Me.Txthyj.Text
        F.Txtlszk.Text = Me.Txtlszk.Text
        F.Txtjhj.Text = Me.Txtjhj.Text
        F.Txtpfj.Text = Me.Txtpfj.Text
        F.Chkfdsp_flag.Checked = Me.Chkfdsp_flag.Checked
        F.Chkjfsp_flag.Checked = Me.Chkjfsp_flag.Checked
        F.Chktjsp_flag.Checked = Me.Chktjsp_flag.Checked

        ' Always unchecked, whatever value the item had before.
        F.Chkstop_flag.Checked = False

        Return True
    End Function
    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click

        ' Check_val only requires 款号, 品名 and 类别; the per-row checks follow.
        If Check_val() = False Then Exit Sub
        '读取 不等于 ""
        Dim Old_SpbhArr() As String = Nothing
        Dim Old_Ys_Arr() As String = Nothing
        Dim Ys_Arr() As String = Nothing
        Dim Old_Cm_Arr() As String = Nothing
        Dim Cm_Arr() As String = Nothing

        Dim Spbh_Arr() As String = Nothing
        Dim Ys_bh_arr() As String = Nothing
        Dim Cm_bh_arr() As String = Nothing
        Dim Index As Integer = -1
        '颜色\尺码 保存时才转化  颜色bh\尺码bh
        Dim Row_index_arr() As Integer = Nothing
' Restart point after a missing 颜色 or 尺码 has been added: Index goes back to -1, so the arrays are
' refilled from the first row with the reloaded codes.
ReCheck:
        Index = -1
        For Each dtr As DataGridViewRow In Me.DGV.Rows
            Dim Old_Spbh As String = ""
            Dim Spbh As String = ""
            Dim Newys As String = ""
            Dim Newys_bh As String = ""
            Dim Newcm As String = ""
            Dim Newcm_bh As String = ""
            ' Names are turned into codes here, on save; the grid itself holds only names and
            ' 商品编号.
            Old_Spbh = OC_DbFiledVal_Ret_StrVal(dtr.Cells("原商品编号").Value.ToString)
            Spbh = OC_DbFiledVal_Ret_StrVal(dtr.Cells("商品编号").Value.ToString)
            Newys = OC_DbFiledVal_Ret_StrVal(dtr.Cells("颜色").Value.ToString)
            Newys_bh = GetYs_bh(Newys)
            Newcm = OC_DbFiledVal_Ret_StrVal(dtr.Cells("尺码").Value.ToString)
            Newcm_bh = GetCm_bh(Newcm)


            '================检测
            '颜色 尺码字符 存在,颜色\尺码bh 不存在
            If Newys <> "" And Newys_bh = "" Then
                If MessageBox.Show("第:" & (dtr.Index + 1).ToString & " 行颜色名称不存在,你现在要添颜色吗?", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    '保存 先
                    Set_yscm("颜色")
                    Call SysVal_read("颜色")
                Else
                    Exit Sub
                End If
                GoTo ReCheck
            End If
            If Newcm <> "" And Newcm_bh = "" Then
                If MessageBox.Show("第:" & (dtr.Index + 1).ToString & " 行尺码名称不存在,你现在要添尺码吗?", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    '保存 先
                    Set_yscm("尺码")
                    Call SysVal_read("尺码")
                Else
                    Exit Sub
                End If
                GoTo ReCheck
            End If

            '颜色\尺码bh \都 存在
            If Newys_bh <> "" And Newcm_bh <> "" Then
                If Spbh = "" Then
                    If chkauto_newspbh.Checked = True Then
                        Spbh = Me.txtKhao.Text & Newys_bh & Newcm_bh
                        dtr.Cells("商品编号").Value = Spbh
                    Else
                        MessageBox.Show("第:" & (dtr.Index + 1).ToString & " 行的商品编号没有输入!")
                        Exit Sub
                    End If
                End If
            Else
                If Spbh <> "" Then
                    MessageBox.Show("第:" & (dtr.Index + 1).ToString & " 行的颜色\尺码没有选择!")
                    Exit Sub
                Else
                    If Old_Spbh = "" Then
                        Continue For
                    End If

                End If

            End If
            ' The kept rows go into parallel arrays indexed 0..Index; Row_index_arr holds the
            ' 1-based grid row, used only in messages.
            Index += 1
            ReDim Preserve Spbh_Arr(Index)
            Spbh_Arr(Index) = Spbh
            '-------------
            '颜色bh  尺码bh
            ReDim Preserve Ys_bh_arr(Index)
            Ys_bh_arr(Index) = Newys_bh
            ReDim Preserve Ys_Arr(Index)
            Ys_Arr(Index) = Newys
            ReDim Preserve Cm_bh_arr(Index)
            Cm_bh_arr(Index) = Newcm_bh
            ReDim Preserve Cm_Arr(Index)
            Cm_Arr(Index) = Newcm
            '-------------
            ReDim Preserve Old_SpbhArr(Index)
            Old_SpbhArr(Index) = Old_Spbh
            ReDim Preserve Old_Ys_Arr(Index)
            Old_Ys_Arr(Index) = OC_DbFiledVal_Ret_StrVal(dtr.Cells("原颜色").Value.ToString)
            ReDim Preserve Old_Cm_Arr(Index)
            Old_Cm_Arr(Index) = OC_DbFiledVal_Ret_StrVal(dtr.Cells("原尺码").Value.ToString)
            '-------
            ReDim Preserve Row_index_arr(Index)
            Row_index_arr(Index) = dtr.Index + 1

        Next


        '删除商品 (原商品存在,现在的商品编号==""
        For i As Integer = 0 To Index
            ' A kept row with an empty 商品编号 always has an 原商品编号 (the others were skipped), so this
            ' tests the stock of the item about to be deleted; any non-zero 库存 stops the save.
            If Spbh_Arr(i) = "" Then
                If SP.Get_SP_KCSL(Old_SpbhArr(i), "") <> 0 Then
                    '有库存不可以删除
                    MessageBox.Show("第:" & Row_index_arr(i).ToString & " 行的商品有库存不可以删除" _
                                    & "(原商品编号:" & Old_SpbhArr(i) & ",颜色:" & Old_Ys_Arr(i) _
                                    & ",尺码:" & Old_Cm_Arr(i) & ")")
                    Exit Sub
                End If
            End If
        Next

        '检测 重复
        '当前表格
        For i1 As Integer = 0 To Index - 1
            '如果为空,就跳过
            If Spbh_Arr(i1) = "" Then Continue For
            ' Each row with a 商品编号 is compared with every later kept row; the later row is
            ' compared even if it is being deleted.
            For j1 As Integer = i1 + 1 To Index
                '颜色\尺码不要相同 2020/4/18 新加
                If Ys_bh_arr(i1) = Ys_bh_arr(j1) And Cm_bh_arr(i1) = Cm_bh_arr(j1) Then
                    MessageBox.Show("第:" & Row_index_arr(i1).ToString & " 行的颜色尺码 与" _
                                    & " 第:" & Row_index_arr(j1) & "行的重复了!")
                    Exit Sub
                End If

                If Spbh_Arr(i1) <> "" And Spbh_Arr(j1) <> "" Then
                    ' Case-insensitive because of Option Compare Text: "a102m" and "A102M" count
                    ' as duplicates.
                    If Spbh_Arr(i1) = Spbh_Arr(j1) Then
                        MessageBox.Show("第:" & Row_index_arr(i1).ToString & " 行的商品编号 与" _
                           & " 第:" & Row_index_arr(j1) & "行的重复了!")
                        Exit Sub
                    End If
                End If
            Next
        Next
        '=====================================
        '检测商品编号是否已经存在了,
        '2020/5/18 有改动
        For i1 As Integer = 0 To Index
            ' Rows added here must use a 商品编号 not already stored; changed rows are checked only
            ' when the number differs from 原商品编号, and emptied rows are not checked.
            If Old_SpbhArr(i1) = "" Then
                '本软件新添加的  
                If Spbh_Arr(i1) <> "" Then
                    If SP.is_Exist_Spbh(Spbh_Arr(i1)) = True Then
                        '存在
                        MessageBox.Show("第:" & Row_index_arr(i1).ToString & " 行的商品编号:" _
                                        & Spbh_Arr(i1) & "已存在,不可以重复!")
                        Exit Sub
                    End If
                End If
            Else '更改
                '如果原商品编号!="",(更改) 
                If Old_SpbhArr(i1) = Spbh_Arr(i1) Then
                    '不用检测
                Else
                    '如果为空,就跳过
                    If Spbh_Arr(i1) = "" Then
                        Continue For
                    End If
                    '不相等时才检测
                    If SP.is_Exist_Spbh(Spbh_Arr(i1)) = True Then
                        '存在
                        MessageBox.Show("第:" & Row_index_arr(i1).ToString & " 行的商品编号:" _
                                        & Spbh_Arr(i1) & "已存在,不可以重复!")
                        Exit Sub
                    End If

                End If


            End If

        Next


        ' Nothing has been written before this confirmation, so No leaves the data untouched.
        If MessageBox.Show("您确认要保存吗?", "保存", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' Rows are written one at a time in grid order; an Exit Sub part-way keeps the writes
        ' already done and leaves the form open, and Finally restores the cursor in both cases.
        Me.Cursor = Cursors.WaitCursor
        Try
        For i As Integer = 0 To Index
            If Spbh_Arr(i) = "" And Old_SpbhArr(i) <> "" Then
                ' An emptied row is deleted by its 原商品编号, passed as a one-element array.
                If SP.SP_Del(New String() {Old_SpbhArr(i)}) = False Then
                    Exit Sub
                End If

                Continue For
            End If
            If Spbh_Arr(i) = "" Then
                '跳转到 下一个
                Continue For
            End If
            '将相关信息写入
            '写入 商品NEW
            '更改 商品 add \更改 相关信息
            If Old_SpbhArr(i) = "" Then
                '这个商品是新插入的 
                Dim SPF As FrmDOC = Nothing
                ' SPF starts as Nothing, so Write_info_To_Doc creates the form and returns it
                ' through the ByRef parameter.
                If Write_info_To_Doc(SPF) = False Then
                    Exit Sub
                End If

                SPF.chkspbh_auto.Checked = False
                SPF.TxtSpbh.Text = Spbh_Arr(i)
                SPF.cmbys.Text = Ys_Arr(i)
                SPF.cmbcm.Text = Cm_Arr(i)
                ' The form is disposed whether or not Save_Add succeeded; a failure stops the
                ' remaining rows.
                Dim Add_Ok As Boolean = SPF.Save_Add(False, False)
                SPF.Dispose()
                If Add_Ok = False Then
                    Exit Sub
                End If
                Continue For
            End If

            '更改 
            Dim SPF1 As FrmDOC = Nothing
            ' The stored item is loaded first, so FrmDOC fields that this form does not set keep
            ' what Load_Spxx put there; the shared header and the row's new number, 颜色 and 尺码 then
            ' overwrite the rest.
            SPF1 = Read_doc_info(Old_SpbhArr(i))

            If SPF1 Is Nothing Then
                Exit Sub
            End If
            SPF1.chkspbh_auto.Checked = False
            If Write_info_To_Doc(SPF1) = False Then
                Exit Sub
            End If

            SPF1.TxtSpbh.Text = Spbh_Arr(i)
            SPF1.cmbys.Text = Ys_Arr(i)
            SPF1.cmbcm.Text = Cm_Arr(i)

            ' The edited values go into SP, and SP_Chg is then keyed by the old 商品编号, so the
            ' number itself can change.
            SPF1.Write_xx_To_SP(SP)
            SPF1.Dispose()
            '更改 商品
            If SP.SP_Chg(Old_SpbhArr(i), "更改商品", False) = False Then
                Exit Sub
            End If

        Next
        Finally
            Me.Cursor = Cursors.Default
        End Try
        ' OK is returned only after every kept row was written without failure.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    '''    按回车 转到下一控件, 向上翻页,向下翻页
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub focusmove_Keydown(sender As Object, e As KeyEventArgs) Handles txtKhao.KeyDown, CmbLb.KeyDown, Cmbcd.KeyDown _
       , cmbpp.KeyDown, TxtTxm.KeyDown, CmbDw.KeyDown, Cmbhjh.KeyDown, cmbjj.KeyDown, Txtlsj.KeyDown, Txthyj.KeyDown, Txtpfj.KeyDown _
       , Txtjhj.KeyDown, Txtlszk.KeyDown, Txtdpj.KeyDown, Txtspmc.KeyDown, Chkfdsp_flag.KeyDown, Chkjfsp_flag.KeyDown, Chktjsp_flag.KeyDown,
 CmbYs.KeyDown
        ' Proc_Cmb_Key handles the key and returns a direction; only "up" and "down" are acted on
        ' below. CmbCm is not in the Handles list.
        Dim Ret As String = Proc_Cmb_Key(Me, sender, e)


        If Ret = "up" Then
            ' sender is Object, so .Name is resolved at run time.
            Select Case sender.Name.ToUpper
                Case ("txtkhao").ToUpper
                    txtKhao.Focus()
            End Select
        End If

        If e.KeyCode = Keys.Enter Then
            Select Case sender.Name.ToUpper
                Case txtKhao.Name.ToUpper
                    If txtKhao.Text <> "" Then
                        ' Enter in txtKhao reloads from the database, dropping any unsaved header
                        ' or grid edits.
                        LoadDoc(Me.txtKhao.Text)
                    End If

            End Select
        End If
        If Ret = "down" Then
            Select Case sender.Name.ToUpper
                Case txtKhao.Name.ToUpper
                    ' Leaving an empty 款号 moves to the select button; a filled one moves on to the
                    ' name.
                    If txtKhao.Text = "" Then
                        '焦点跳转到 选择款号
                        BtnSelect_Khao.Focus()
                    Else
                        Txtspmc.Focus()
                    End If


                Case "txttxm".ToUpper
                    ' Text fields are passed through OC_Str_Rules when leaving with "down".
                    Me.TxtTxm.Text = OC_Str_Rules(Me.TxtTxm.Text)
                Case "txtspmc".ToUpper
                    Me.Txtspmc.Text = OC_Str_Rules(Me.Txtspmc.Text)
                Case "cmblb".ToUpper

                    CmbLb.Text = OC_Str_Rules(CmbLb.Text)

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Both the index and the text event copy the combo text into the current cell, which then
    ''' raises CellValueChanged and can rebuild 商品编号.
    ''' </summary>
    Private Sub CmbYs_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbYs.SelectedIndexChanged, CmbCm.SelectedIndexChanged
        '更改
        If IsNothing(Me.DGV.CurrentCell) Then
            Exit Sub
        End If
        ' Skipped during LoadDoc, when filling the combos would otherwise write into whatever cell
        ' is current.
        If Loading_Flag = True Then
            Exit Sub
        End If
        Me.DGV.CurrentCell.Value = CType(sender, ComboBox).Text
    End Sub
    ''' <summary>
    '''  combo 文本变化 2020/6/20 新增加
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Cmbys_TextChanged(sender As Object, e As EventArgs) Handles CmbYs.TextChanged, CmbCm.TextChanged
        '更改
        If IsNothing(Me.DGV.CurrentCell) Then
            Exit Sub
        End If
        If Loading_Flag = True Then
            Exit Sub
        End If
        Me.DGV.CurrentCell.Value = CType(sender, ComboBox).Text
    End Sub

    Private Sub dgv_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV.Scroll
        ' The overlay is placed in fixed pixels, so scrolling or resizing columns hides it; it
        ' comes back only when the current cell changes.
        Me.CmbYs.Visible = False
        Me.CmbCm.Visible = False
    End Sub

    Private Sub dgv_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        Me.CmbYs.Visible = False
        Me.CmbCm.Visible = False
    End Sub

    Private Sub CmbLb_Validated(sender As Object, e As EventArgs) Handles CmbLb.Validated
        ' An empty category is allowed here; Check_val rejects it at save time.
        If Me.CmbLb.Text = "" Then
            Exit Sub
        End If
        If OC_Cmb_val_ExistAndSetValAndRetTrue_NoexistRetFalse(Me.CmbLb, Me.CmbLb.Text) = True Then
        Else

            ' A new category needs the 管理商品类别 permission; without it the typed text is left as is.
            If MsgBox("您录入的类别不存在，是否要新增加？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                If OC_Check_Ygqx("管理商品类别", True, "") Then
                    If LB_Add(Me.CmbLb.Text, Me.Item_Type) = False Then
                        Exit Sub
                    End If
                    ' After adding, the shared lists are reread and the combo is rebuilt from
                    ' SysVal_Splb_name.
                    Call SysVal_read("商品")
                    Me.CmbLb.Items.Clear()
                    For i As Integer = 0 To SysVal_Splb_name.GetUpperBound(0)
                        Me.CmbLb.Items.Add(SysVal_Splb_name(i))
                    Next
                    Me.CmbLb.Focus()

                End If
            Else
                ' Declining clears the field, so an unknown category cannot stay in the combo.
                Me.CmbLb.Text = ""
                Me.CmbLb.Focus()
            End If
        End If

    End Sub
    ''' <summary>
    ''' 检查必填项
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Check_val() As Boolean
        If Me.txtKhao.Text = "" Then
            MessageBox.Show("款号还没有输入!")
            Return False
        End If
        If Me.Txtspmc.Text = "" Then
            MessageBox.Show("品名还没有输入!")
            Return False
        End If
        If Me.CmbLb.Text = "" Then
            MessageBox.Show("类别还没有输入!")
            Return False
        End If

        Return True
    End Function

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        ' Returns Cancel to the caller without saving.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub BtnSelect_Khao_Click(sender As Object, e As EventArgs) Handles BtnSelect_Khao.Click
        Dim frm As New frmDoc_Find
        frm.Set_Window_Work_State("单选")
        frm.WindowState = FormWindowState.Normal
        If frm.ShowDialog = DialogResult.OK Then
            ' Only the first selected item is used; its 款号 is written to txtKhao even when empty,
            ' and in that case no load happens.
            Dim khao As String = SP.Get_Khao_From_Spbh(frm.Select_SP_2(0))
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

    Private Sub btncls_Click(sender As Object, e As EventArgs) Handles btncls.Click
        ' Same as opening with an empty 款号: SP_Init header plus 50 blank rows.
        LoadDoc("")
        txtKhao.Focus()
    End Sub
End Class
