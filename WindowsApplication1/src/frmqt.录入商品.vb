' Adds items to the retail sale grid and keeps the bill totals up to date as they are added. A
' code typed into txtbhtm goes through Bhtm_Keydown, which resolves it with Spbh_TxtKeyDown and
' prices each record into the form-level Ret_Input_Val array. 批量增加行 then passes each record to
' Add_row, which looks the item up, optionally checks stock, and either merges it into a matching
' row through check_samp_sp or appends a new row to Dt, recalculating totals with JE_Row_Chg.
' Hyxx_jf_Use, TH_Sou_Djbh and HD_Add_SP instead read the IN_ arrays of Mdl_导入数据, indexed from 0
' to IN_Rec_num. Chg_Sale_Mode keeps TH_Flag and the sale/return option buttons in step, and
' Option Compare Text makes the file's string comparisons case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyBrush.Mdl_画刷
Imports WindowsApplication1.MyFont.Mdl_字体
Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工
Imports WindowsApplication1.MyHYXX.Mdl_相关函数_会员
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyReps.Mdl_报表函数

Imports WindowsApplication1.MyInputVal.Mdl_输入函数
Imports WindowsApplication1.MyGeneral.Mdl_常规函数
Imports WindowsApplication1.MyDataProc.Mdl_数据处理
Imports WindowsApplication1.MyDevice.Mdl_硬件接口
Imports WindowsApplication1.MySP_layout.Mdl_商品布局管理
Imports WindowsApplication1.MyVal.Mdl_全局常量
Imports WindowsApplication1.MyBarcode.Mdl_Code条码
Imports WindowsApplication1.MyReps_Class.Class_Reps
Imports WindowsApplication1.MyDtSaveRd.Class_SQLRD_DT_DGV
Imports WindowsApplication1.Myform_proc.Class_Form
Imports WindowsApplication1.MyInData.Mdl_导入数据

Imports WindowsApplication1.MyRepstool.Mdl_统计报表
Imports WindowsApplication1.MyDB
Imports WindowsApplication1.MyCard
Imports WindowsApplication1.MyHD.Mdl_零售活动
Imports WindowsApplication1.MyPzSet.Mdl_配置设置
Imports WindowsApplication1.MyFastReport

Imports WindowsApplication1.MySystem_limit
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyGeneral
Imports WindowsApplication1.MyForm_Save
Imports WindowsApplication1.MyPrint
Imports WindowsApplication1.MyDevice
Imports WindowsApplication1.Myform_proc
Imports WindowsApplication1.MyInputVal
Imports WindowsApplication1.MySP_layout
Imports WindowsApplication1.MyPayDevice
Imports WindowsApplication1.MyDialog
Imports WindowsApplication1.MyDDJ_Train
Imports WindowsApplication1.MyTransfer
Imports WindowsApplication1.MyCloudAPI


Partial Public Class frmqt
    Inherits Form

#Region "窗体初始化"
    ''' <summary>
    ''' 检测是不是已经录入过了相同的商品，如果已经录入则把数量加到上次录入的行，而不是增加新的一行
    ''' </summary>
    ''' <param name="Add_Row_Field"></param>
    ''' <returns>返回1则已经有相同的商品被加入到上次录入的行，否则返回3</returns>
    ''' <remarks></remarks>
    Private Function check_samp_sp(ByVal Add_Row_Field As _Ret_Input_Val) As Integer
        Dim r As Integer

        check_samp_sp = 0

        ' When merging of repeated items is switched off (value 0), 3 is returned, so the caller
        ' always appends a new row.
        If LOC_Int_QTLS_Input_SampSp_HB = 0 Then
            Return 3
        End If

        ' Rows are scanned from the bottom up, so the most recent match gets the quantity. A match
        ' needs the same code, colour and size (ignoring case) and also equal price, discount and
        ' promotion name. For example, a second scan of an item at price 50 and discount 0.9
        ' merges, but the same item at 0.8 gets its own row.
        r = DGV.Rows.Count - 1
        Do While (r >= 0)
            If (DGV.Rows(r).Cells("商品编号").Value.ToString.ToUpper = Add_Row_Field.spbh.ToUpper And _
                DGV.Rows(r).Cells("颜色").Value.ToString.ToUpper = Add_Row_Field.Ys.ToUpper And _
                DGV.Rows(r).Cells("尺码").Value.ToString.ToUpper = Add_Row_Field.Cm.ToUpper) AndAlso _
                DGV.Rows(r).Cells("单价").Value = Add_Row_Field.Dj AndAlso _
                DGV.Rows(r).Cells("折扣").Value = Add_Row_Field.Zk AndAlso _
                DGV.Rows(r).Cells("活动名称").Value = Add_Row_Field.HDname Then
                ' Add_SL updates the quantity, the amount and the bill totals, and Disppic shows
                ' the matched item's picture.
                Add_SL(r, Add_Row_Field.sl)
                Disppic(DGV.Rows(r).Cells("商品编号").Value)

                Return 1
            End If
            r -= 1
        Loop

        Return 3
    End Function
    Private Sub Add_SL(ByVal r As Integer, ByVal Add_SL As Decimal)
        Dim Sl_old As Decimal
        Dim Je_old As Decimal

        ' The old quantity and amount are captured before the change so that JE_Row_Chg mode 3 can
        ' adjust the bill totals by the difference.
        Sl_old = DGV.Rows(r).Cells("数量").Value
        Je_old = DGV.Rows(r).Cells("金额").Value

        DGV.Rows(r).Cells("数量").Value += Add_SL
        ' The amount is quantity × price × discount. For example, 2 units plus 1 at price 50 and
        ' discount 0.9 gives 3 × 50 × 0.9 = 135.
        DGV.Rows(r).Cells("金额").Value = DGV.Rows(r).Cells("数量").Value * DGV.Rows(r).Cells("单价").Value * DGV.Rows(r).Cells("折扣").Value
        JE_Row_Chg(3, DGV.Rows(r), Sl_old, Je_old) '增加新行时候，重新计算本单的所有税额
    End Sub

    ''' <summary>
    ''' 输入门店货号，回车前进行检查输入是否有效
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Check_Input_conditon() As Boolean
        ' The result stays True unless the warehouse is blank or Check_CMB_samp_strval rejects its
        ' text against the combo's items.
        Check_Input_conditon = True
        If cmbck.Text = "" Then
            MessageBox.Show("请先选择仓库！")
            Return False
        End If
        If Check_CMB_samp_strval(cmbck, cmbck.Text) = False Then
            MessageBox.Show("当前仓库名称不正确，请重新选择！")
            Return False
        End If
    End Function

    ''' <summary>
    ''' 获焦全选
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtbhtm_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbhtm.GotFocus
        ' Selecting everything on focus lets the next scan overwrite the previous code.
        DirectCast(sender, TextBox).SelectAll()
    End Sub

    ''' <summary>
    ''' 表格按键事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DGV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyDown
        ' Down on the last row, or on an empty grid, returns focus to the code box. With no
        ' current row, Down selects the first row. Every other key, and Down on any other row,
        ' keeps the grid's default behaviour.
        Select Case e.KeyCode
            Case Keys.Down
                If Me.DGV.CurrentRow Is Nothing Then
                    If Me.DGV.Rows.Count > 0 Then
                        Me.DGV.Rows(0).Selected = True
                        DGV.Focus()
                    Else
                        txtbhtm.Focus()
                    End If
                    Exit Sub
                End If
                If Me.DGV.CurrentRow.Index = Me.DGV.Rows.Count - 1 Then
                    '已经是最后一行，则跳转到输入货号的文本框
                    txtbhtm.Focus()
                    Exit Sub
                End If
                '不是最后一行，表格自行向下跳转
        End Select
    End Sub
#End Region

#Region "录入商品"
    ''' <summary>
    ''' 录入商品，用固定的格式来录入。可以用于IC卡标准格式的商品条码录入。也可以用于通过编程来录入，录入时候可以以批量（一次多个商品）也可以一个一个商品的增加
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtbhtm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbhtm.KeyDown
        ' Enter runs the lookup with the "like" comparison mode. Up moves to the grid only when it
        ' has rows.
        Select Case e.KeyCode
            Case Keys.Return
                '运行变量录入
                Bhtm_Keydown("like")
            Case Keys.Up
                '跳转到表格
                If DGV.Rows.Count > 0 Then DGV.Focus()
            Case Else
        End Select
    End Sub


    ''' <summary>
    ''' 通过条码录入硬的方式，输入一个的数量可以是多个。
    ''' </summary>
    ''' <param name="Compare_mode"></param>
    ''' <remarks></remarks>
    Private Sub Bhtm_Keydown(ByVal Compare_mode As String)

        Dim Str_bhtm As String
        Dim Ret_tem() As _Ret_Input_Val
        Dim r As Integer
        Dim j As Integer

        ' Ret_Input_Val is shared with 批量增加行, which adds every element it holds, so it is reset to
        ' a single element first.
        ReDim Ret_Input_Val(0)

        ' Enter on an empty box means checkout, chosen by Loc_Str_QTLS_Bhtm_Enter_Proc. "不变" keeps
        ' focus here, "结算按钮" focuses the cash button only if it is visible and enabled, and any
        ' other value runs the cash checkout directly.
        If txtbhtm.Text = "" Then
            '按下回车，且没有输入货号，则结算
            Select Case Loc_Str_QTLS_Bhtm_Enter_Proc
                Case "不变"
                    Me.txtbhtm.Focus()

                Case "结算按钮"
                    If BtnJs_Cash.Visible = True And BtnJs_Cash.Enabled = True Then BtnJs_Cash.Focus()

                Case Else
                    '先结账
                    BtnJs_cash_Click(Me, Nothing)
            End Select
        Else


            ''下面检查输入的内容是否符合条件
            If Me.cmbck.Text = "" Then
                ' Without a warehouse there is no stock location for the lookup. Focus goes to the
                ' warehouse combo only when it is usable.
                MessageBox.Show("您还没有设置默认的零售仓库，请先选择仓库 或是 在菜单:【基本数据维护】-【管理门店信息及所属的仓库和机器】设置默认仓库")
                If cmbck.Visible = True And cmbck.Enabled = True Then cmbck.Focus()
                GoTo Exit_Proc
            End If

#Region "判断商品条码是不是活动商品"
            ' If Check_HD accepts the text as a promotion entry, the input is cleared and no
            ' product lookup runs.
            If MyHD.Mdl_零售活动.Check_HD(Me, Me.txtbhtm.Text) = True Then
                GoTo Clear_Input
            End If
#End Region

            '下面来处理录入硬标签
            Str_bhtm = txtbhtm.Text
            ' The box is cleared before the lookup, and the code is kept in Str_bhtm. When return
            ' mode is checked, the lookup runs as "减少" instead of "增加".
            txtbhtm.Text = ""
            Ret_tem = Spbh_TxtKeyDown(YwDj_Type.Lsd, "", "表格", "多选", IIf(optth.Checked, "减少", "增加"), Compare_mode, Str_bhtm, cmbck.Text, False, False, True, False, optth.Checked)
            ' The lookup returns Nothing when it yields no records. The markers "库存不足" and "无选择"
            ' in the first record's spbh also stop processing without adding anything.
            If IsNothing(Ret_tem) Then
                Me.txtbhtm.Focus()
                Exit Sub
            End If

            If Ret_tem(0).spbh = "库存不足" OrElse Ret_tem(0).spbh = "无选择" Then
                txtbhtm.Focus()
                Exit Sub
            End If
            ' Every record is validated before any is added, so one oversized quantity, or a
            ' negative quantity without the "零售退货" right, aborts the whole scan.
            For r = 0 To Ret_tem.GetUpperBound(0)
                If Ret_tem(r).sl > OC_Max_Val Then
                    MessageBox.Show("您录入的数量过大！")
                    Exit Sub
                End If
                '检查权限
                If (Ret_tem(r).sl < 0 AndAlso OC_Check_Ygqx("零售退货", False, "") = False) Then
                    MessageBox.Show("您没有退货的权限，不能用负数量进行销售!")
                    Exit Sub
                End If
            Next

            ' Each record is added on its own. Ret_Input_Val is reset to one element,
            ' Get_Ls_DjANDZk fills its Dj and Zk, and 批量增加行 adds it without a summary report and
            ' with the warehouse check on.
            For j = 0 To Ret_tem.GetUpperBound(0)
                ReDim Ret_Input_Val(0)
                Ret_Input_Val(0).spbh = Ret_tem(j).spbh
                Ret_Input_Val(0).Ys = Ret_tem(j).Ys
                Ret_Input_Val(0).Cm = Ret_tem(j).Cm
                Ret_Input_Val(0).sl = Ret_tem(j).sl
                Get_Ls_DjANDZk(Ret_Input_Val(0).spbh, Ret_Input_Val(0).Ys, Ret_Input_Val(0).Cm, Ret_Input_Val(0).sl, Ret_Input_Val(0).Dj, Ret_Input_Val(0).Zk, LOC_Int_QTLS_chgdj)
                Call 批量增加行(False, "=", True)
            Next

' This label is also the jump target when Check_HD consumes the input.
Clear_Input:
            txtbhtm.Text = ""
            txtbhtm.Focus()
        End If

Exit_Proc:
        Exit Sub

    End Sub

    ''' <summary>
    ''' 批量增加行
    ''' </summary>
    ''' <param name="Prompt_Flag">False:增加不成功，不提示,True：不成功，完成后提示各种错误信息 </param>
    ''' <remarks></remarks>
    Private Sub 批量增加行(ByVal Prompt_Flag As Boolean, ByVal Find_Mode As String, Optional ByVal Check_Input_conditon_flag As Boolean = True)
        Dim r As Integer
        Dim Frmproc_in_dr As frmproc_in

        ' The warehouse check runs only when the flag is True. Callers that already validated pass
        ' False.
        If Check_Input_conditon_flag = True And Check_Input_conditon() = False Then Exit Sub
        ' The progress form is sized to the record count but is shown only when there is more than
        ' one record.
        Frmproc_in_dr = New frmproc_in(1, Ret_Input_Val.GetUpperBound(0) + 1)
        If Ret_Input_Val.GetUpperBound(0) > 0 Then Frmproc_in_dr.Show(Me)
        Call InData_Err_Init()
        For r = 0 To Ret_Input_Val.GetUpperBound(0)
            ' Once the progress form reports its end flag, the loop stops and the remaining
            ' records are skipped.
            If Frmproc_in_dr.Get_End_Flag = True Then
                Exit For
            Else
                Frmproc_in_dr.Add_1()
            End If
            ' DoEvents keeps the progress form responsive between rows.
            Application.DoEvents()
            ' Each failure is logged with its source text and 1-based position. A sound plays on
            ' success only when no prompt is requested.
            If Add_row(Ret_Input_Val(r), Find_Mode, IIf(Prompt_Flag = False, True, False), True) = False Then Call MyInData.Mdl_导入数据.InData_Err_AddRec(Ret_Input_Val(r).Sou_Text, r + 1)
        Next
        If Frmproc_in_dr.Visible = True Then Frmproc_in_dr.Close()
        Frmproc_in_dr = Nothing
        If DGV.Rows.Count > 0 Then DGV.FirstDisplayedScrollingRowIndex = DGV.Rows.Count - 1
        ' After a full pass r is one past the last index (3 records leave r = 3), so it is clamped
        ' to 2 before the error report is shown.
        If r > Ret_Input_Val.GetUpperBound(0) Then r = Ret_Input_Val.GetUpperBound(0)
        If Prompt_Flag = True Then InData_Err_Disp_Report(r, "")
    End Sub

    ''' <summary>
    ''' 会员信息积分使用
    ''' </summary>
    ''' <param name="ck"></param>
    ''' <param name="hykh"></param>
    Public Function Hyxx_jf_Use(ByVal ck As String, ByVal hykh As String) As String
        Dim r As Integer
        Dim Ret_tem As _Ret_Input_Val

        ' The form is cleared, and the warehouse and member card are set, before the records are
        ' added.
        Clear_Val(True)
        cmbck.Text = ck
        lbhykh.Text = hykh
        '录入表格
        Ret_tem = Nothing
        ' Each imported record is added at price 0 and discount 1, so every amount is 0, and stock
        ' is checked. The first failure returns "" and leaves the rows already added. Otherwise
        ' the result of JYWC(2, "") is returned.
        For r = 0 To MyInData.Mdl_导入数据.IN_Rec_num
            Ret_tem.spbh = IN_spbh(r)
            Ret_tem.Ys = IN_ys(r)
            Ret_tem.Cm = IN_cm(r)
            Ret_tem.sl = IN_SL(r)
            Ret_tem.Dj = 0
            Ret_tem.Zk = 1
            If Add_row(Ret_tem, "=", False, True) = False Then Return ""
        Next

        Return JYWC(2, "")
    End Function

    ''' <summary>
    ''' 在系统菜单中的退货功能只允许退入条码含有商品时，的处理功能
    ''' </summary>
    ''' <param name="Hykh">如果有会员卡的话，就把会员卡号带入。否则为空</param>
    ''' <param name="ywy">收银员工号。不一定跟原单一样，现在系统的做法是。如果是在表格中录入旧单号则用原来的收银员。如果是直接点系统菜单中的，则取当前的收银员</param>
    ''' <param name="SouDjbh"></param>
    ''' <param name="djbz"></param>
    ''' <returns></returns>
    Public Function TH_Sou_Djbh(ByVal Hykh As String, ByVal ywy As String, ByVal SouDjbh As String, ByVal djbz As String, ALL_Flag As Boolean) As String
        Dim r As Integer
        Dim Ret_tem As _Ret_Input_Val
        Dim Djbh As String

        Clear_Val(True)
        ' Return mode is set after Clear_Val, because Chg_Sale_Mode refuses to switch while the
        ' grid has rows.
        Call Chg_Sale_Mode(True)
        '录入会员卡号
        Call Input_HY(Hykh)
        '录入表格
        Ret_tem = Nothing
        ' The original price, discount and promotion of each record are kept, so the return
        ' mirrors the source bill.
        For r = 0 To MyInData.Mdl_导入数据.IN_Rec_num
            Ret_tem.spbh = IN_spbh(r)
            Ret_tem.Ys = IN_ys(r)
            Ret_tem.Cm = IN_cm(r)
            Ret_tem.sl = IN_SL(r)
            Ret_tem.Dj = IN_DJ(r)
            Ret_tem.Zk = IN_ZK(r)
            Ret_tem.HDname = IN_HDname(r)
            Ret_tem.HDtype = IN_HDtype(r)
            If Add_row(Ret_tem, "=", False, True) = False Then Return ""
        Next

        cmbdjbz.Text = "原零售单号:" & SouDjbh
        If djbz <> "" Then cmbdjbz.Text &= " 退货原因:" & djbz
        ' JYWC mode 3 completes the return against SouDjbh. A non-empty result is taken as the new
        ' bill number, and only then is the source bill updated.
        Djbh = JYWC(3, SouDjbh)
        If Djbh <> "" Then
            '写退货原单的流水票
            For r = 0 To MyInData.Mdl_导入数据.IN_Rec_num
                CNmain.RunSql("update 零售明细表 set 已退货数=已退货数 + " & IN_SL(r) & " where 单据编号='" & Replace(SouDjbh, "'", "''") & "' and id=" & IN_ID(r))
            Next
            ' ALL_Flag decides whether the source bill's remark records a whole-bill or a partial
            ' return, followed by the new bill number.
            If ALL_Flag = True Then
                CNmain.RunSql("update 零售总表 set 单据备注=单据备注 + '，整单退货，退货单号:" & Replace(Djbh, "'", "''") & "' where 单据编号='" & Replace(SouDjbh, "'", "''") & "'")
            Else
                CNmain.RunSql("update 零售总表 set 单据备注=单据备注 + '，部分退货，退货单号:" & Replace(Djbh, "'", "''") & "' where 单据编号='" & Replace(SouDjbh, "'", "''") & "'")
            End If
            Return Djbh
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' 活动中增加新的单据
    ''' </summary>
    ''' <returns></returns>
    Public Function HD_Add_SP() As Boolean
        Dim r As Integer
        Dim Ret_tem As _Ret_Input_Val
        Dim j As Integer
        Dim j_Add As Integer
        Dim s_rec As Integer


        ' Stock is checked for every record first, and any shortage returns False before anything
        ' is added.
        For r = 0 To MyInData.Mdl_导入数据.IN_Rec_num
            If Check_Sp_KCSL_Simp(IN_spbh(r), IN_ys(r), IN_cm(r), IN_SL(r)) = False Then
                Return False
            End If
        Next

        ' The starting row count marks where rows added by this call begin, so they can be removed
        ' if a later record fails.
        s_rec = DGV.Rows.Count
        Ret_tem = Nothing
        For r = 0 To MyInData.Mdl_导入数据.IN_Rec_num
            Ret_tem.spbh = IN_spbh(r)
            Ret_tem.Ys = IN_ys(r)
            Ret_tem.Cm = IN_cm(r)
            Ret_tem.sl = IN_SL(r)
            Ret_tem.Dj = IN_DJ(r)
            Ret_tem.Zk = IN_ZK(r)
            Ret_tem.HDname = IN_HDname(r)
            Ret_tem.HDtype = IN_HDtype(r)
            ' The stock check is skipped here because it was done above.
            If Add_row(Ret_tem, "=", False, False) = False Then
                '如果遇到错误。就把错误前已经增加的行删除
                j_Add = DGV.Rows.Count - 1
                ' Rows are removed from the last down to s_rec, and each is taken out of the
                ' totals with JE_Row_Chg mode 2 before removal. The descending order keeps the
                ' indexes valid. For example, with s_rec = 4 and 6 rows, rows 5 then 4 are
                ' removed.
                For j = j_Add To s_rec Step -1
                    JE_Row_Chg(2, DGV.Rows(j), DGV.Rows(j).Cells("数量").Value, DGV.Rows(j).Cells("金额").Value) '删除行时候，重新计算本单的所有税额
                    Dt.Rows.RemoveAt(j)
                Next
                Return False
            End If
        Next

        Return True
    End Function
    Private Function Add_row(ByVal Add_Row_Field As _Ret_Input_Val, ByVal Find_Mode As String, Optional ByVal PlaySound_Flag As Boolean = False, Optional ByVal Check_FKC_Flag As Boolean = True) As Boolean
        Dim sp As Class_SP
        Dim dr As OleDbDataReader
        Dim r As DataRow
        Dim ret As Integer

        Add_row = False

        ' A record with no code (Nothing) returns False without querying.
        If IsNothing(Add_Row_Field.spbh) Then Exit Function


        ' Quantities above OC_Max_Val are rejected with a message.
        If Add_Row_Field.sl > OC_Max_Val Then
            MessageBox.Show("录入的数量:【" & Add_Row_Field.sl.ToString & "】值太大!")
            Exit Function
        End If
        Cursor = Cursors.WaitCursor
        sp = New Class_SP
        dr = Nothing
        Try
            ' The item is queried by code, colour and size in the current warehouse with an exact
            ' "=" match.
            Call CNmain.RunSql(Mdl_业务单据表格.filed_SP_Get_SQLSTR(Mdl_全局变量.YwDj_Type.Lsd, Add_Row_Field.spbh, Add_Row_Field.Ys, Add_Row_Field.Cm, "=", cmbck.Text, ""), dr)
            ' No rows means the item does not exist. Exiting inside Try still runs Finally, which
            ' resets the cursor and closes the reader.
            If dr.HasRows = False Then
                '没有找到，说明不存在这个商品
                If IsNothing(dr) = False Then dr.Close()
                Cursor = Cursors.Default
                Exit Function
            End If
            If Check_FKC_Flag = True Then
                If Check_Sp_KCSL_Simp(Add_Row_Field.spbh, Add_Row_Field.Ys, Add_Row_Field.Cm, Add_Row_Field.sl) = False Then
                    Exit Function
                End If
            End If
            ' A merge into an existing row (result 1) counts as success, and no new row is
            ' created.
            ret = check_samp_sp(Add_Row_Field)
            If ret = 1 Then
                Add_row = True
                Exit Function
            End If

            dr.Read()
            r = Dt.NewRow()
            ' The new row is filled from the query's first record, with line number Dt.Rows.Count
            ' + 1.
            Call Mdl_业务单据表格.filed_SP_DR_ADD(r, dr, Dt.Rows.Count + 1, cmbck.Text, False)
            lbkcsl.Text = CType(r("当前仓库库存"), Decimal).ToString(OC_format_Num) & r("单位")
            r("颜色") = Add_Row_Field.Ys
            r("尺码") = Add_Row_Field.Cm
            r("数量") = Add_Row_Field.sl
            r("单价") = Add_Row_Field.Dj
            r("折扣") = Add_Row_Field.Zk
            ' The amount is quantity × price × discount, for example 2 × 100 × 0.8 = 160.
            r("金额") = Add_Row_Field.sl * Add_Row_Field.Dj * Add_Row_Field.Zk
            ' If either promotion field is Nothing, both are stored blank.
            If IsNothing(Add_Row_Field.HDname) Or IsNothing(Add_Row_Field.HDtype) Then
                r("活动名称") = ""
                r("活动类型") = ""
            Else
                r("活动名称") = Add_Row_Field.HDname
                r("活动类型") = Add_Row_Field.HDtype
            End If
            Dt.Rows.Add(r)
            DGV.DataSource = Dt
            ' JE_Row_Chg mode 1 is called with zero old values, so the whole row is added to the
            ' bill totals.
            JE_Row_Chg(1, DGV.Rows(DGV.Rows.Count - 1), 0, 0) '增加新行时候，重新计算本单的所有税额
            Class_Dgv.DgvRow_Row_Set_Color(DGV.Rows(DGV.Rows.Count - 1), "数量")

            ' The item's name and price and the bill total from txthjje are sent to the display
            ' device.
            Call MyDevice.Mdl_硬件接口.Pd_Disp("商品", r("商品名称"), CDec(r("单价")), CDec(txthjje.Text), 0)

            Call Disppic(DGV.Rows(DGV.Rows.Count - 1).Cells("商品编号").Value)
            If DGV.RowCount > 0 Then DGV.CurrentCell = DGV.Rows(DGV.Rows.Count - 1).Cells(0)
            If PlaySound_Flag = True Then MyProg.Mdl_公共子程序.PlaySound_Fn(2, False, "")
            ' Check_HD is called with empty text to re-evaluate promotions after the new row, and
            ' JE_Row_Chg mode 5 then runs on the whole bill.
            Call MyHD.Mdl_零售活动.Check_HD(Me, "")
            Call JE_Row_Chg(5, Nothing, 0, 0)
            Call Sysrec_Add(Now, Mdl_全局变量.OC_Curr_Gh, "前台零售-录入商品-商品编号:" & DGV.Rows(DGV.Rows.Count - 1).Cells("商品编号").Value.ToString & ",数量:" & DGV.Rows(DGV.Rows.Count - 1).Cells("数量").Value.ToString & _
                            ",单价:" & DGV.Rows(DGV.Rows.Count - 1).Cells("单价").Value.ToString & ",折扣:" & DGV.Rows(DGV.Rows.Count - 1).Cells("折扣").Value.ToString & _
                          ",金额:" & DGV.Rows(DGV.Rows.Count - 1).Cells("金额").Value.ToString)
            Add_row = True
        Catch ex As Exception
            MsgBox("表格增加新记录失败！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
            Add_row = False
        Finally
            Cursor = Cursors.Default
            If IsNothing(dr) = False Then dr.Close()
        End Try
    End Function

    Private Sub Chg_Sale_Mode(ByVal SaleMode_TH_Flag As String)
        Try
            ' Nothing happens when the requested mode already equals TH_Flag.
            If CBool(SaleMode_TH_Flag) = TH_Flag Then Exit Sub

            ' While the grid has rows, the option button matching the current TH_Flag is
            ' re-checked, which undoes the user's click, and the mode stays unchanged.
            If DGV.Rows.Count > 0 Then
                MsgBox("当前已经录入了交易商品,不可以变更。请先完成交成 或是 取消交易")
                Select Case TH_Flag
                    Case False
                        optxs.Checked = True
                        TH_Flag = False
                    Case True
                        optth.Checked = True
                        TH_Flag = True
                End Select

                Exit Sub
            Else
                TH_Flag = CBool(SaleMode_TH_Flag)
            End If
            ' The option buttons are synced to the new mode, and the change is logged. Exceptions
            ' are swallowed, and focus always returns to the code box.
            Select Case TH_Flag
                Case False
                    If optxs.Checked = False Then
                        optxs.Checked = True
                    End If
                Case True
                    If optth.Checked = False Then
                        optth.Checked = True
                    End If
            End Select
            Call Sysrec_Add(Now, OC_Curr_Gh, "前台零售-业务模式=‘" & IIf(TH_Flag, "退货", "销售"))

        Catch ex As Exception
        Finally
            txtbhtm.Focus()
        End Try

    End Sub
    ''' <summary>
    ''' Clicking the return option asks to switch to return mode. Chg_Sale_Mode may refuse if items
    ''' are already entered.
    ''' </summary>
    Private Sub optth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optth.Click
        Call Chg_Sale_Mode(True)
    End Sub

    ''' <summary>
    ''' Clicking the sale option asks to switch back to sale mode, under the same rule.
    ''' </summary>
    Private Sub optxs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optxs.Click
        Call Chg_Sale_Mode(False)
    End Sub
#End Region

End Class
