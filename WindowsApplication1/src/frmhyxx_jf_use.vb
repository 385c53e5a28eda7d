' Lets staff spend a member's points, optionally exchanging them for up to four goods from a
' chosen warehouse, then print a slip. Leaving the card box looks the member up and fills in the
' name and available points. Saving validates the form and fills the shared IN_ arrays, has frmqt
' save a goods document, then deducts the points through HY and commits or rolls back the shared
' CNmain transaction. After a successful save the inputs are locked and printing is enabled, and
' clear_val re-opens the form for a new entry. Option Compare Text makes this file's string
' comparisons case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports WindowsApplication1.Mdl_全局变量
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx
Imports WindowsApplication1.MyInData
Imports WindowsApplication1.Fastreport_Prn

Public Class frmhyxx_jf_use

    ''' <summary>
    ''' One member helper serves every lookup and the point deduction for the form's whole lifetime.
    ''' </summary>
    Private HY As New Class_hy
    ''' <summary>
    ''' When True, a successful save closes the form with DialogResult.OK; when False, the form
    ''' stays open with the saved entry locked for printing or btnnew.
    ''' </summary>
    Private Just_close_Flag As Boolean = False  '保存后是否直接关闭窗口标志
    ''' <summary>
    ''' Only used to fetch goods names in the selection handler; Check_SP and Prn_Dj create their
    ''' own instances.
    ''' </summary>
    Private SP As New Class_SP

    ''' <summary>
    ''' The permission check runs before the flag is stored, so when it fails the constructor leaves
    ''' early and Just_close_Flag keeps its default False.
    ''' </summary>
    Public Sub New(ByVal Just_close_Flag As Boolean)
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)

        If Not OC_Check_Ygqx("管理会员积分", True, "") Then
            Me.Close()
            Exit Sub
        End If

        Me.Just_close_Flag = Just_close_Flag

    End Sub
    Private Sub frmhyxx_jf_add_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        '清除所有数据
        clear_val()
    End Sub

    ''' <summary>
    ''' The three derived boxes are cleared first, so a failed lookup never leaves the previous
    ''' member's name or points on screen. An empty card returns False silently, while an unknown or
    ''' stopped card shows a message. The txthykh LostFocus handler ignores the result.
    ''' </summary>
    Public Function Get_Hyxx() As Boolean
        Try
            TxTxm.Text = ""
            txtkyjf.Text = ""
            txtjf.Text = ""
            If txthykh.Text = "" Then
                Return False
            End If

            If Not HY.is_Exist_hykh(txthykh.Text) Then
                MessageBox.Show("会员卡号不存在，请检查！")
                Return False
            End If
            If HY.Is_Stop_Flag(txthykh.Text) Then
                MessageBox.Show("当前会员已被停用，不可以使用！")
                Return False
            End If


            TxTxm.Text = HY.HY_Read_xm(txthykh.Text)

            Dim Dec_Kyuse_jf As Decimal = HY.HY_Read_jf_kyuse(txthykh.Text)
            ' Con_NotVal is the read's failure value; returning here leaves txtkyjf empty, which
            ' Check_Save_conditon later treats as zero available points.
            If Dec_Kyuse_jf = Con_NotVal Then Return False
            ' Check_Save_conditon re-parses this text as the upper limit for the points that may
            ' be spent.
            txtkyjf.Text = Dec_Kyuse_jf.ToString(OC_format_Num)

            Return True
        Catch ex As Exception
            MessageBox.Show("读取会员信息有误！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Resets every entry except the card number, refills the remark and warehouse lists, and
    ''' undoes the locking done after a save. It also re-enables btnok and disables btnprn, so
    ''' printing is offered only once an entry has been saved.
    ''' </summary>
    Private Sub clear_val()
        TxTxm.Text = ""
        txtkyjf.Text = ""
        txtjf.Text = ""

        Fill_Ywdjbz(cmbbz)
        DTPrq.Value = Now
        Fill_Ck(cmbck, Mdl_全局变量.YwDj_Type.Lsd, False, True, True)

        BtnSelect_hykh.Enabled = True
        txthykh.Enabled = True
        txtjf.Enabled = True
        DTPrq.Enabled = True
        cmbbz.Enabled = True
        cmbck.Enabled = True

        cmbbz.Text = ""

        BtnSelect_sp1.Enabled = True
        txtSL1.Enabled = True
        lbspbh1.Text = ""
        lbspys1.Text = ""
        lbspcm1.Text = ""
        lbspinfo1.Text = ""
        txtSL1.Text = ""


        BtnSelect_sp2.Enabled = True
        txtSL2.Enabled = True
        lbspbh2.Text = ""
        lbspys2.Text = ""
        lbspcm2.Text = ""
        lbspinfo2.Text = ""
        txtSL2.Text = ""

        BtnSelect_sp3.Enabled = True
        txtSL3.Enabled = True
        lbspbh3.Text = ""
        lbspys3.Text = ""
        lbspcm3.Text = ""
        lbspinfo3.Text = ""
        txtSL3.Text = ""

        BtnSelect_sp4.Enabled = True
        txtSL4.Enabled = True
        lbspbh4.Text = ""
        lbspys4.Text = ""
        lbspcm4.Text = ""
        lbspinfo4.Text = ""
        txtSL4.Text = ""

        btnok.Enabled = True
        btnprn.Enabled = False

        cmbbz.Text = ""

    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' The steps run in a fixed order: date check, validation (which fills the IN_ arrays),
    ''' optional goods document, point deduction, then commit. Any early exit leaves nothing
    ''' committed.
    ''' </summary>
    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        Try
            Me.btnok.Enabled = False
            If Not Check_JZ_Date(DTPrq.Value) Then
                Exit Sub
            End If

            ' This must run before IN_Rec_num is tested below, because it resets IN_Rec_num and
            ' fills the IN_ arrays from the four goods rows.
            If Not Check_Save_conditon() Then
                Exit Sub
            End If

            '添加积分换购的商品单据
            Dim str_SpDj As String = ""
            ' The product document is saved before the points are deducted. If that save returns
            ' an empty number, the method leaves before any points are taken. Otherwise its
            ' transaction is still open and is committed or rolled back with the deduction.
            If IN_Rec_num <> -1 Then
                Dim Fm As New frmqt(True)
                str_SpDj = Fm.Hyxx_jf_Use(cmbck.Text, txthykh.Text)


                If str_SpDj = "" Then Exit Sub '保存商品单据时有错误，中止保存
            End If

            ' Check_Save_conditon has already confirmed that txtjf is numeric and greater than
            ' zero, so this implicit conversion does not throw.
            Dim JF_Dec_Val As Decimal = txtjf.Text

            ' The amount is negated to make a deduction; entering 120 passes -120. The remark is
            ' the cmbbz text plus, when goods were saved, ",赠送商品，零售单号:" followed by the returned
            ' document number.
            If Not HY.Jf_Add_Dec(txthykh.Text, -1 * JF_Dec_Val, DTPrq.Value, _
                HY.Jf_Add_Dec_Ywlx.UseJf, cmbbz.Text & IIf(str_SpDj = "", "", ",赠送商品，零售单号:" & str_SpDj)) Then
                CNmain.Rollback()
                Exit Sub
            End If
            CNmain.Commit()


        Catch ex As Exception
            ' Exceptions from the goods save, the conversion or the deduction all land here; Exit
            ' Sub still runs the Finally block.
            CNmain.Rollback()
            MessageBox.Show("保存出错！" & vbCrLf & ex.Message)
            Exit Sub
        Finally
            ' Re-enabling on every path lets the user correct a rejected entry and retry. The
            ' success path below disables btnok again.
            Me.btnok.Enabled = True
        End Try


        ' Reached only after a commit. Locking the inputs keeps the printed slip matching what was
        ' saved.
        BtnSelect_hykh.Enabled = False
        txthykh.Enabled = False
        txtjf.Enabled = False
        DTPrq.Enabled = False
        cmbbz.Enabled = False

        BtnSelect_sp1.Enabled = False
        txtSL1.Enabled = False
        BtnSelect_sp2.Enabled = False
        txtSL2.Enabled = False
        BtnSelect_sp3.Enabled = False
        txtSL3.Enabled = False
        BtnSelect_sp4.Enabled = False
        txtSL4.Enabled = False

        cmbck.Enabled = False

        btnok.Enabled = False
        btnprn.Enabled = True

        If MsgBox("保存操作完成,您现在要打印当前单据吗？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Prints one copy with the default template, not the designer.
            Prn_Dj(1, False, "", False)
        End If

        ' Closing with OK here is what a caller that passed True to the constructor sees.
        If Just_close_Flag Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Non-numeric available points count as 0, so any positive spend then fails the limit check.
    ''' For example, with 100 available, 120 is rejected and 100 is accepted.
    ''' </summary>
    Private Function Check_Save_conditon() As Boolean
        Dim Hy_Kyuse_jf As Decimal = 0
        If IsNumeric(txtkyjf.Text) Then
            Hy_Kyuse_jf = txtkyjf.Text
        End If

        Dim Dec_Use_jf As Decimal = 0
        If IsNumeric(txtjf.Text) Then
            Dec_Use_jf = txtjf.Text
        Else
            MessageBox.Show("请录入要使用的积分数，要求是数值！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        If Dec_Use_jf <= 0 Then
            MessageBox.Show("使用的积分数要求大于零！")
            Return False
        End If

        If Dec_Use_jf > Hy_Kyuse_jf Then
            MessageBox.Show("使用的积分不能超出【当前可用积分】！")
            Return False
        End If

        ' -1 means no goods. Each filled row appends one entry, so rows may be sparse: if only row
        ' 3 is filled, IN_Rec_num ends at 0 with row 3's data at index 0.
        IN_Rec_num = -1

        If lbspbh1.Text <> "" Then
            If Not Check_SP(lbspbh1.Text, txtSL1.Text) Then Return False
            IN_Rec_num = IN_Rec_num + 1
            ' All four parallel arrays grow together so their indexes stay aligned for the same
            ' goods row.
            ReDim Preserve IN_spbh(IN_Rec_num)
            ReDim Preserve IN_ys(IN_Rec_num)
            ReDim Preserve IN_cm(IN_Rec_num)
            ReDim Preserve IN_SL(IN_Rec_num)
            IN_spbh(IN_Rec_num) = lbspbh1.Text
            IN_ys(IN_Rec_num) = lbspys1.Text
            IN_cm(IN_Rec_num) = lbspcm1.Text
            ' The quantity text is converted implicitly; Check_SP has already confirmed it is
            ' numeric.
            IN_SL(IN_Rec_num) = txtSL1.Text
        End If

        If lbspbh2.Text <> "" Then
            If Not Check_SP(lbspbh2.Text, txtSL2.Text) Then Return False
            IN_Rec_num = IN_Rec_num + 1
            ReDim Preserve IN_spbh(IN_Rec_num)
            ReDim Preserve IN_ys(IN_Rec_num)
            ReDim Preserve IN_cm(IN_Rec_num)
            ReDim Preserve IN_SL(IN_Rec_num)
            IN_spbh(IN_Rec_num) = lbspbh2.Text
            IN_ys(IN_Rec_num) = lbspys2.Text
            IN_cm(IN_Rec_num) = lbspcm2.Text
            IN_SL(IN_Rec_num) = txtSL2.Text
        End If

        If lbspbh3.Text <> "" Then
            If Not Check_SP(lbspbh3.Text, txtSL3.Text) Then Return False
            IN_Rec_num = IN_Rec_num + 1
            ReDim Preserve IN_spbh(IN_Rec_num)
            ReDim Preserve IN_ys(IN_Rec_num)
            ReDim Preserve IN_cm(IN_Rec_num)
            ReDim Preserve IN_SL(IN_Rec_num)
            IN_spbh(IN_Rec_num) = lbspbh3.Text
            IN_ys(IN_Rec_num) = lbspys3.Text
            IN_cm(IN_Rec_num) = lbspcm3.Text
            IN_SL(IN_Rec_num) = txtSL3.Text
        End If
        If lbspbh4.Text <> "" Then
            If Not Check_SP(lbspbh4.Text, txtSL4.Text) Then Return False
            IN_Rec_num = IN_Rec_num + 1
            ReDim Preserve IN_spbh(IN_Rec_num)
            ReDim Preserve IN_ys(IN_Rec_num)
            ReDim Preserve IN_cm(IN_Rec_num)
            ReDim Preserve IN_SL(IN_Rec_num)
            IN_spbh(IN_Rec_num) = lbspbh4.Text
            IN_ys(IN_Rec_num) = lbspys4.Text
            IN_cm(IN_Rec_num) = lbspcm4.Text
            IN_SL(IN_Rec_num) = txtSL4.Text
        End If


        ' A warehouse is required only when at least one goods row is filled; spending points
        ' alone needs none.
        If IN_Rec_num <> -1 Then
            If cmbck.Text = "" Then
                MessageBox.Show("请先选择一个出货仓库!")
                Return False
            End If
        End If


        ' The card is verified again at save time, independently of the earlier lookup.
        If Not HY.is_Exist_hykh(txthykh.Text) Then
            MessageBox.Show("会员卡号:" & txthykh.Text & " 不存在,请重新录入卡号！")
            Return False
        End If
        If HY.Is_Stop_Flag(txthykh.Text) Then
            MessageBox.Show("当前会员已被停用，不可以使用！")
            Return False
        End If
        '检查当前会员卡号是否设置了限购条件
        If HY.Is_Xgsp_Flag(txthykh.Text) Then
            If lbspbh1.Text <> "" Then
                If Not HY.Check_Xgsp_spbh(txthykh.Text, lbspbh1.Text) Then
                    MessageBox.Show("当前会员设置了限购条件，此商品:" & lbspbh1.Text & " 不可兑换！")
                    Return False
                End If
            End If

            If lbspbh2.Text <> "" Then
                If Not HY.Check_Xgsp_spbh(txthykh.Text, lbspbh2.Text) Then
                    MessageBox.Show("当前会员设置了限购条件，此商品:" & lbspbh2.Text & " 不可兑换！")
                    Return False
                End If
            End If

            If lbspbh3.Text <> "" Then
                If Not HY.Check_Xgsp_spbh(txthykh.Text, lbspbh3.Text) Then
                    MessageBox.Show("当前会员设置了限购条件，此商品:" & lbspbh3.Text & " 不可兑换！")
                    Return False
                End If
            End If
            If lbspbh4.Text <> "" Then
                If Not HY.Check_Xgsp_spbh(txthykh.Text, lbspbh4.Text) Then
                    MessageBox.Show("当前会员设置了限购条件，此商品:" & lbspbh4.Text & " 不可兑换！")
                    Return False
                End If
            End If
        End If

        Return True
    End Function
    ''' <summary>
    ''' Rejects a non-numeric quantity, a quantity above OC_Max_Val, an unknown code or a stopped
    ''' item. Zero and negative quantities are not rejected by this check.
    ''' </summary>
    Private Function Check_SP(ByVal spbh As String, ByVal StrSL As String) As Boolean
        If Not IsNumeric(StrSL) Then
            MessageBox.Show("数量:" & StrSL & " 录入的不是数字,请检查！")
            Return False
        End If
        Dim sp_num As Decimal = StrSL
        If sp_num > OC_Max_Val Then
            MessageBox.Show("数量录入值过大，请检查！")
            Return False
        End If

        Dim sp As New Class_SP
        If Not sp.is_Exist_Spbh(spbh) Then
            MessageBox.Show("商品:" & spbh & " 不存在,请检查！")
            Return False
        End If
        ' A True result marks the goods as stopped and rejects them; no message is shown here.
        If sp.SP_Read_Stop_state(spbh, True) Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' One handler serves all four select buttons, mapping the sender's name to row 1–4. Only the
    ''' first selected value is used. If the selector returns Nothing, the row's code, colour, size
    ''' and name become empty, and Check_Save_conditon and Prn_Dj then skip that row.
    ''' </summary>
    Private Sub BtnSelect_sp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_sp1.Click, BtnSelect_sp2.Click, BtnSelect_sp3.Click, BtnSelect_sp4.Click
        Dim Label_Index As Integer = 0
        Select Case CType(sender, Button).Name
            Case BtnSelect_sp1.Name
                Label_Index = 1
            Case BtnSelect_sp2.Name
                Label_Index = 2
            Case BtnSelect_sp3.Name
                Label_Index = 3
            Case BtnSelect_sp4.Name
                Label_Index = 4
        End Select


        ' The selection is limited to single choice and to the warehouse currently in cmbck.
        Dim SelectVal() As _Ret_Input_Val = Spbh_BtnSelect(YwDj_Type.Hyjf_Use, "", "表格", "单选", "减少", "", cmbck.Text, False, False, False, False, False)
        Dim fm_Spbh As String = "", fm_Sp_Ys As String = "", fm_Sp_Cm As String = "", fm_Spmc As String = "", fm_sp_num As Decimal = 1

        If Not IsNothing(SelectVal) Then
            fm_Spbh = SelectVal(0).spbh
            fm_Sp_Ys = SelectVal(0).Ys
            fm_Sp_Cm = SelectVal(0).Cm
            fm_Spmc = SP.Get_Spmc_From_SPbh(fm_Spbh)
        End If

        Select Case Label_Index
            Case 1
                lbspbh1.Text = fm_Spbh
                lbspys1.Text = fm_Sp_Ys
                lbspcm1.Text = fm_Sp_Cm
                lbspinfo1.Text = fm_Spmc
                ' Every selection resets the row's quantity to 1.
                txtSL1.Text = "1"
            Case 2
                lbspbh2.Text = fm_Spbh
                lbspys2.Text = fm_Sp_Ys
                lbspcm2.Text = fm_Sp_Cm
                lbspinfo2.Text = fm_Spmc
                txtSL2.Text = "1"
            Case 3
                lbspbh3.Text = fm_Spbh
                lbspys3.Text = fm_Sp_Ys
                lbspcm3.Text = fm_Sp_Cm
                lbspinfo3.Text = fm_Spmc
                txtSL3.Text = "1"
            Case 4
                lbspbh4.Text = fm_Spbh
                lbspys4.Text = fm_Sp_Ys
                lbspcm4.Text = fm_Sp_Cm
                lbspinfo4.Text = fm_Spmc
                txtSL4.Text = "1"
        End Select


    End Sub
    ''' <summary>
    ''' Pressing Enter in any of these inputs moves focus to the next control in tab order, wrapping
    ''' at the end.
    ''' </summary>
    Private Sub txtjf_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSL4.KeyDown, txtSL3.KeyDown, txtSL2.KeyDown, txtSL1.KeyDown, txthykh.KeyDown, DTPrq.KeyDown, cmbck.KeyDown, cmbbz.KeyDown, txtjf.KeyDown
        If e.KeyCode = Keys.Return Then
            SelectNextControl(sender, True, True, True, True)
        End If
    End Sub
    ''' <summary>
    ''' Focus returns to txthykh so that leaving it fires LostFocus and loads the chosen member
    ''' through Get_Hyxx.
    ''' </summary>
    Private Sub BtnSelect_hykh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_hykh.Click
        txthykh.Text = HY.Get_Simp_Hykh(txthykh.Text, "综合查询")
        txthykh.Focus()
    End Sub
    ''' <summary>
    ''' Runs each time the box loses focus, so an emptied card simply clears the member fields.
    ''' </summary>
    Private Sub txthykh_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txthykh.LostFocus
        Get_Hyxx()
    End Sub


    ''' <summary>
    ''' With _Edit_Flag True, the given .frx file is loaded and either opened in the designer or
    ''' printed as a test page. Otherwise the points-use template in the startup folder is printed
    ''' PrnCopies times. The table names 公司信息, 单据汇总 and 明细记录 are the data sources the template sees.
    ''' </summary>
    Public Sub Prn_Dj(ByVal PrnCopies As Integer, ByVal _Edit_Flag As Boolean, _
                       ByVal _FrxFilename As String, ByVal Prn_Test_Page_Flag As Boolean)

        Try

            Dim dt As New DataTable
            dt.Columns.Add("商品编号", GetType(String))
            dt.Columns.Add("条形码", GetType(String))
            dt.Columns.Add("商品名称", GetType(String))
            dt.Columns.Add("颜色", GetType(String))
            dt.Columns.Add("尺码", GetType(String))
            dt.Columns.Add("类别", GetType(String))
            dt.Columns.Add("单位", GetType(String))
            dt.Columns.Add("换购数量", GetType(String))
            dt.Columns.Add("产地", GetType(String))
            dt.Columns.Add("货架号", GetType(String))
            dt.Columns.Add("品牌", GetType(String))
            dt.Columns.Add("商品简介", GetType(String))
            dt.Columns.Add("零售价", GetType(String))
            dt.Columns.Add("会员价", GetType(String))

            ' i ends as the index of the last filled row. Arrays sized 0–4 hold at most the four
            ' rows. A row is skipped unless it has a code and a numeric quantity.
            Dim i As Integer = -1
            Dim VipSpbh(4) As String
            Dim VipSpys(4) As String
            Dim VipSpcm(4) As String
            Dim VipSpSL(4) As Decimal


            If lbspbh1.Text <> "" And IsNumeric(txtSL1.Text) Then
                i = i + 1

                VipSpbh(i) = lbspbh1.Text
                VipSpys(i) = lbspys1.Text
                VipSpcm(i) = lbspcm1.Text
                VipSpSL(i) = txtSL1.Text
            End If
            If lbspbh2.Text <> "" And IsNumeric(txtSL2.Text) Then
                i = i + 1

                VipSpbh(i) = lbspbh2.Text
                VipSpys(i) = lbspys2.Text
                VipSpcm(i) = lbspcm2.Text
                VipSpSL(i) = txtSL2.Text
            End If

            If lbspbh3.Text <> "" And IsNumeric(txtSL3.Text) Then
                i = i + 1

                VipSpbh(i) = lbspbh3.Text
                VipSpys(i) = lbspys3.Text
                VipSpcm(i) = lbspcm3.Text
                VipSpSL(i) = txtSL3.Text
            End If
            If lbspbh4.Text <> "" And IsNumeric(txtSL4.Text) Then
                i = i + 1

                VipSpbh(i) = lbspbh4.Text
                VipSpys(i) = lbspys4.Text
                VipSpcm(i) = lbspcm4.Text

                VipSpSL(i) = txtSL4.Text
            End If

            Dim sp As New Class_SP
            ' When i is -1 the loop does not run and the detail table stays empty. Colour and size
            ' come from the form; every other column comes from a fresh read of the goods record.
            For j As Integer = 0 To i
                sp.SP_Read(VipSpbh(j), False)
                Dim dr As DataRow

                dr = dt.NewRow
                dr("商品编号") = sp.Spxx.Spbh
                dr("条形码") = sp.Spxx.Txm
                dr("商品名称") = sp.Spxx.Spmc
                dr("颜色") = VipSpys(j)
                dr("尺码") = VipSpcm(j)
                dr("类别") = sp.Spxx.Lb
                dr("单位") = sp.Spxx.Dw
                dr("换购数量") = VipSpSL(j)
                dr("产地") = sp.Spxx.Cd
                dr("货架号") = sp.Spxx.Hjh
                dr("品牌") = sp.Spxx.Pp
                dr("商品简介") = sp.Spxx.SPjj
                dr("零售价") = sp.Spxx.Lsj.ToString(LOA_Str_dj_xsd)
                dr("会员价") = sp.Spxx.Hyj.ToString(LOA_Str_dj_xsd)
                dt.Rows.Add(dr)
            Next

            Dim ds As New DataSet
            Dim dt_GSXX As New DataTable
            dt_GSXX.TableName = "公司信息"
            ds.Tables.Add(dt_GSXX)

            Dim dt_Dist_Info As New DataTable
            dt_Dist_Info.TableName = "单据汇总"
            ds.Tables.Add(dt_Dist_Info)
            Prn_Fill_Gsxx(dt_GSXX)

            dt.TableName = "明细记录"
            ds.Tables.Add(dt)

            ' The two point values are the form's own boxes, which reflect the member's points
            ' before this use.
            Dt_Add_ColAndVal_Str(dt_Dist_Info, "当前可用积分", txtkyjf.Text)
            Dt_Add_ColAndVal_Str(dt_Dist_Info, "本次使用积分", txtjf.Text)

            Dt_Add_ColAndVal_Str(dt_Dist_Info, "会员卡号", txthykh.Text)

            Dim HYkh As New Class_hy
            ' 剩余积分 and the balance come from a fresh member read, so after a save they reflect the
            ' database rather than the form.
            HYkh.HY_Read(txthykh.Text, True)
            Dt_Add_ColAndVal_Str(dt_Dist_Info, "会员姓名", HYkh.Hyxx.Xm)
            Dt_Add_ColAndVal_Str(dt_Dist_Info, "会员类别", HYkh.Hyxx.Lb)
            Dt_Add_ColAndVal_Str(dt_Dist_Info, "剩余积分", HYkh.Hyxx.Jfds.ToString(OC_format_Num))
            Dt_Add_ColAndVal_Str(dt_Dist_Info, "卡内余额", HYkh.Hyxx.Knye.ToString(LOA_Str_dj_xsd))
            Dt_Add_ColAndVal_Str(dt_Dist_Info, "卡内余额_大写", RMB_DX(HYkh.Hyxx.Knye))

            Dt_Add_ColAndVal_Str(dt_Dist_Info, "时间", DTPrq.Value.ToString(OC_format_DateTime))
            Dt_Add_ColAndVal_Str(dt_Dist_Info, "单据备注", cmbbz.Text)

            Dim fr_ren As New FastReport.Report
            fr_ren.RegisterData(ds)
            fr_ren.PrintSettings.ShowDialog = False
            If _Edit_Flag Then
                fr_ren.Load(_FrxFilename)
                If Not Prn_Test_Page_Flag Then
                    fr_ren.Design()
                Else
                    fr_ren.PrintSettings.ShowDialog = False
                    fr_ren.Print()
                End If
            Else
                ' The normal print path uses the configured points-use template from the startup
                ' folder.
                fr_ren.Load(Application.StartupPath & "\" & LOC_Str_PrnFile_JFUse)

                ' The configured printer name is checked first and may be cleared by
                ' Check_And_Update_Lsd_PrinterName. It is assigned only if still non-empty;
                ' otherwise the report's own printer setting stays.
                If LOC_Str_prn_lsd_printername <> "" Then
                    Check_And_Update_Lsd_PrinterName()
                    If LOC_Str_prn_lsd_printername <> "" Then
                        fr_ren.PrintSettings.Printer = LOC_Str_prn_lsd_printername
                    End If
                End If
                fr_ren.PrintSettings.ShowDialog = False
                fr_ren.PrintSettings.Copies = PrnCopies
                fr_ren.Print()
            End If

            fr_ren = Nothing
        Catch ex As Exception
            MessageBox.Show("打印出错" & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike clear_val alone, this also empties the card number. Focus is attempted only when the
    ''' form is visible and the box is enabled.
    ''' </summary>
    Private Sub btnnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnew.Click
        txthykh.Text = ""

        clear_val()

        If Me.Visible = True Then
            If txthykh.Enabled = True Then
                txthykh.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reprints one copy from the current form values, which stay locked after a save.
    ''' </summary>
    Private Sub btnprn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprn.Click
        Prn_Dj(1, False, "", False)
    End Sub
End Class
