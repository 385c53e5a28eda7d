' Loads a stored wholesale document into the form, either to view or edit it or as a copy for a
' new document, and keeps the grid, the header totals and the temporary-save records consistent
' while rows are edited, deleted, cleared or sorted. Load_Dj fills the header fields, adds each
' detail row through Add_row, then writes the stored totals. Cell edits and deletions go through
' JE_Row_Chg, which adjusts the totals by the difference and mirrors the change into the temporary
' store keyed by TempSave_Djbh_Rq and the row's 序号. Text comparisons such as the 作废 and 退货 checks
' are case-insensitive because of Option Compare Text.
Option Compare Text

Imports WindowsApplication1.MyVal
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyTempSave
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util

Partial Public Class frmpf
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns True when the document's header and rows were loaded. Pf_zsd and pf_cjtzd read from
    ''' [批发总表]/[批发明细表], and Pf_ydd reads from the 待审核 tables. With Copy_Flag set, the identity
    ''' fields (number, serials, 工号, store, machine) are not copied, and fresh values are filled in
    ''' for some of them.
    ''' </summary>
    Public Function Load_Dj(ByVal Djbh As String, ByVal Dj_Type As String, ByVal Copy_Flag As Boolean) As Boolean
        REM 销售单当dj_type=Ywdj_type.Pf_zsd时 copy_flag需传入false；
        REM 销售单要生成新的销售订单或回访记录时，copy_flag传入为true，以下程序不为拷贝单据付值的语句不执行。

        If (Not Copy_Flag) And Dj_Type = YwDj_Type.Pf_zsd Then
            ' Holds 0 only while the rows are being added, because the Finally block always
            ' re-reads it from the 批发进货创建临时文件 parameter.
            LOC_Int_pfjh_tempfile = 0
        End If

        SqlStr = New System.Text.StringBuilder
        SqlStr.Append("select * from ")

        Select Case Dj_Type

            Case YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd
                SqlStr.Append(" [批发总表] ")
            Case YwDj_Type.Pf_ydd
                SqlStr.Append(" [批发待审核单总表] ")
        End Select

        ' Single quotes are doubled so the number stays one SQL literal, e.g. A'1 becomes 'A''1'.
        SqlStr.Append(" where [单据编号]='").Append(Replace(Djbh, "'", "''")).Append("'")

        Me.Cursor = Cursors.WaitCursor

        Dim Ret_Val As _Ret_Input_Val = New _Ret_Input_Val   REM 显示行信息

        Dim CMDMXReader As OleDb.OleDbDataReader = Nothing
        Dim CMDMain As OleDb.OleDbDataReader = Nothing

        Try
            CNmain.RunSql(SqlStr.ToString, CMDMain)

            ' Returning here still runs the Finally block, so the readers are closed and the lock
            ' rules still apply.
            If Not CMDMain.HasRows Then
                Me.Cursor = Cursors.Default
                MsgBox("单据编号不存在，读取单据失败！")
                Load_Dj = False : Exit Function
            End If

            ' Only the first matching header row is used.
            CMDMain.Read()
            REM 单据主信息付值


            Uc_kh1.SetBh(CMDMain("客户编号").ToString)
            ' An opened document always shows its own warehouse. A copy takes the stored warehouse
            ' only if Check_CMB_Val_Exist accepts it, otherwise cmbck keeps its current text.
            If Not Copy_Flag Then
                Fill_CMB_NOSampVal(cmbck, CMDMain("仓库"))
                cmbck.Text = CMDMain("仓库")
            Else
                If Check_CMB_Val_Exist(cmbck, CMDMain("仓库")) Then cmbck.Text = CMDMain("仓库")
            End If
            cmbdjbz.Text = CMDMain("单据备注")
            cmbjsfs.Text = CMDMain("结算方式")

            ' An order gets today's date, and its payment due date is today plus KH.Kh_Read_Fkqx
            ' days for the customer, e.g. 30 gives a date 30 days ahead. Other types keep their
            ' stored dates.
            Select Case Dj_Type
                Case YwDj_Type.Pf_ydd
                    REM 订单处理
                    DTPrq.Value = Now()
                    dtpskqx.Value = DTPrq.Value.AddDays(KH.Kh_Read_Fkqx(Uc_kh1.GetBh()))
                Case Else
                    DTPrq.Value = CMDMain("日期")
                    dtpskqx.Value = CMDMain("收款期限")
            End Select

            Cur_Dj_Type = CMDMain("业务类型")

            If Not Copy_Flag Then
                REM 拷贝单据不拷贝如下属性
                Txtdjbh.Text = CMDMain("单据编号")
                ' Serials are stored as numbers and shown through OC_format_Lsh.
                Txtkhlsh.Text = CInt(CMDMain("客户流水号")).ToString(OC_format_Lsh)
                txtdrlsh.Text = CInt(CMDMain("当日流水号")).ToString(OC_format_Lsh)
                txtgh.Text = CMDMain("工号")
                txtStoreName.Text = CMDMain("门店名称")
                txtjqbh.Text = OC_DbFiledVal_Ret_StrVal(CMDMain("机器编号"))
                Sou_djbh = Txtdjbh.Text
                Sou_Dj_Type = Dj_Type
                ' Any 作废 value other than 有效 (in any letter case) marks the document as void.
                ZF_Flag = IIf(CMDMain("作废") = "有效", False, True)
            Else
                REM 拷贝单据不拷贝 单据编号，流水号，当日流水号，工号，门店工号,机器编号 But 需 付 作废值(拷贝之后可以作废)
                ZF_Flag = False
                txtgh.Text = OC_Curr_Gh
                txtStoreName.Text = OC_Curr_StoreName
                Txtkhlsh.Text = KH.Get_New_KhLsh(Uc_kh1.GetBh())
                REM 新生成订单序列号
            End If
            ' Any 退货 value other than 销售 marks a return. This flag flips the sign of the
            ' quantities and totals below.
            TH_Flag = IIf(CMDMain("退货") = "销售", False, True)
            cmbJgType.Text = OC_DbFiledVal_Ret_StrVal(CMDMain("价格类型"))


            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select * from ")

            Select Case Dj_Type

                Case YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd
                    SqlStr.Append(" [批发明细表] ")
                Case YwDj_Type.Pf_ydd
                    SqlStr.Append(" [批发待审核单明细表] ")
            End Select

            ' Ordering by [id] shows the rows in the order they were stored.
            SqlStr.Append(" where [单据编号]='").Append(Replace(Djbh, "'", "''")).Append("' order by [id]")
            CNmain.RunSql(SqlStr.ToString, CMDMXReader)

            ' The same Ret_Val instance is filled again for each detail row before it is passed to
            ' Add_row.
            While CMDMXReader.Read

                REM 添加数据行
                Ret_Val.spbh = CMDMXReader("商品编号")
                Ret_Val.Ys = CMDMXReader("颜色")
                Ret_Val.Cm = CMDMXReader("尺码")
                Ret_Val.sl = CMDMXReader("数量")
                Ret_Val.Dj = CMDMXReader("单价")
                Ret_Val.Zk = CMDMXReader("折扣")
                Ret_Val.Bz = CMDMXReader("备注")

                ' For a return, a stored quantity of 5 is shown as -5.
                If TH_Flag Then Ret_Val.sl = Ret_Val.sl * (-1)
                REM 数量付值的时候需变为-1
                Add_row(Ret_Val, True, False)

            End While


            ' The header totals are taken from the stored values rather than summed from the grid
            ' rows. For a return, each total is multiplied by -1.
            If TH_Flag Then
                txthjsl.Text = CDec(CMDMain("合计数量") * (-1)).ToString(OC_format_Num)
                txthjje.Text = CDec(CMDMain("合计金额") * (-1)).ToString(LOA_Str_dj_xsd)
                txtysje.Text = CDec(CMDMain("已收款") * (-1)).ToString(LOA_Str_dj_xsd)
                txtqlje.Text = CDec(CMDMain("去零") * (-1)).ToString(LOA_Str_dj_xsd)
                REM 应收款在resum中按实际情况计算
                txtyszk.Text = CDec(CMDMain("应收款") * (-1)).ToString(LOA_Str_dj_xsd)
            Else
                txthjsl.Text = CDec(CMDMain("合计数量")).ToString(OC_format_Num)
                txthjje.Text = CDec(CMDMain("合计金额")).ToString(LOA_Str_dj_xsd)
                txtysje.Text = CDec(CMDMain("已收款")).ToString(LOA_Str_dj_xsd)
                txtqlje.Text = CDec(CMDMain("去零")).ToString(LOA_Str_dj_xsd)
                REM 应收款在resum中按实际情况计算
                txtyszk.Text = CDec(CMDMain("应收款")).ToString(LOA_Str_dj_xsd)
            End If

            ' When copying, Txtdjbh is not reloaded, so whatever number it already held is passed
            ' here.
            lbkh_qkxx.Text = KH.Get_Sqqk(Uc_kh1.GetBh(), Txtdjbh.Text)

            Load_Dj = True

        Catch ex As Exception
            ' Any exception during the load, including a failed conversion of a stored field, ends
            ' with a message and a False result.
            MsgBox("读取单据失败！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Load_Dj = False
        Finally
            ' Runs on every exit path. An opened sale (Pf_zsd) is always locked. An order (Pf_ydd)
            ' is locked, with an explanatory label, only when Check_djbh_StoreName rejects it.
            ' Copies and pf_cjtzd are not locked here.
            Me.Cursor = Cursors.Default
            If Not IsNothing(CMDMain) Then CMDMain.Close()
            If Not IsNothing(CMDMXReader) Then CMDMXReader.Close()
            If Not Copy_Flag Then
                Select Case Dj_Type
                    Case YwDj_Type.Pf_zsd
                        Lock_All()
                    Case YwDj_Type.Pf_ydd
                        If Not Check_djbh_StoreName(Dj_Type, {Djbh}) Then
                            Lock_All()
                            lblock_readme.Text = "当前工号的权限不允许修改删除不是自已门店录入的业务单据!"
                            lblock_readme.Visible = True
                        End If
                End Select
            End If
            ' Any parameter value other than "0" gives 1.
            LOC_Int_pfjh_tempfile = IIf(Not Read_gsxx_simp_para("批发进货创建临时文件") = "0", 1, 0)
            REM Lock_All()执行之后，param的读取控制单据是否要保存在临时文件中的读取方法无效

        End Try

    End Function



    ''' <summary>
    ''' Only 数量, 单价, 折扣 and 备注 are handled, and nothing happens on a read-only grid. For example, a
    ''' row with 数量 2, 单价 10 and 折扣 0.9 has 金额 18; changing 数量 to 3 gives 27, so the header total
    ''' rises by 9 and the quantity total by 1.
    ''' </summary>
    Private Sub DGV_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating

        If DGV.ReadOnly = True Then Exit Sub

        Dim RowIndex As Integer = e.RowIndex

        REM 设数量、金额、折扣的值
        Select Case DGV.Columns(e.ColumnIndex).Name.ToString
            Case "数量", "单价", "折扣"

                Try
                    ' Cancelling keeps the focus in the cell until a number is entered.
                    If Not IsNumeric(e.FormattedValue.ToString) Then
                        e.Cancel = True
                        MsgBox("要求录入数字！", MsgBoxStyle.Information)
                        Exit Sub
                    End If

                    ' The pre-edit 金额 and 数量 are captured before the new value is written, so that
                    ' JE_Row_Chg can subtract them from the totals.
                    Dim SouJe As Decimal = 0
                    Dim SouSL As Decimal = 0

                    If IsNumeric(DGV.Rows(e.RowIndex).Cells("金额").Value) Then SouJe = DGV.Rows(e.RowIndex).Cells("金额").Value
                    If IsNumeric(DGV.Rows(e.RowIndex).Cells("数量").Value) Then SouSL = DGV.Rows(e.RowIndex).Cells("数量").Value

                    Select Case DGV.Columns(e.ColumnIndex).Name.ToString
                        Case "数量", "单价"
                            ' Quantity and price above OC_Max_Val are refused. A discount is
                            ' checked by Check_Zk_validate_Flag instead.
                            If CDec(e.FormattedValue.ToString) > OC_Max_Val Then
                                MsgBox("您录入的数值过大，请检查！")
                                e.Cancel = True
                                Exit Sub
                            End If
                            ' The new value is written now so that the 金额 computation below reads
                            ' it rather than the value before the edit.
                            DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = CDec(e.FormattedValue.ToString)
                        Case "折扣"
                            Dim New_Zk As Decimal = CDec(e.FormattedValue.ToString)
                            If Not Check_Zk_validate_Flag(New_Zk) Then

                                e.Cancel = True
                                Exit Sub
                            End If

                            DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = New_Zk
                    End Select

                    Dim Zk As Decimal = CDec(DGV.Rows(e.RowIndex).Cells("折扣").Value)
                    Dim Dj As Decimal = CDec(DGV.Rows(e.RowIndex).Cells("单价").Value)
                    Dim Sl As Decimal = CDec(DGV.Rows(e.RowIndex).Cells("数量").Value)

                    ' The discount acts as a multiplier, so 0.9 charges 90 percent of 数量 times 单价.
                    DGV.Rows(e.RowIndex).Cells("金额").Value = Zk * Sl * Dj
                    JE_Row_Chg(3, DGV.Rows(e.RowIndex), SouSL, SouJe)
                    Check_DjLowCbj_Color(e.RowIndex)

                Catch ex As Exception
                    ' Any failure, such as CDec on an empty cell in the row, cancels the edit with
                    ' the same message.
                    e.Cancel = True
                    MsgBox("要求录入数字！", MsgBoxStyle.Information)
                End Try

            Case "备注"
                ' Remarks are taken without any check.
                DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString

        End Select

    End Sub


    ''' <summary>
    ''' Row_Proc 1 adds a row, 2 deletes one, 3 edits one and 4 clears everything. Each case updates
    ''' the header totals by difference and the matching temporary records. Every call then
    ''' recomputes 应收款 at the end.
    ''' </summary>
    Private Sub JE_Row_Chg(ByVal Row_Proc As Integer, _
                            ByVal dr As DataGridViewRow, _
                            ByVal Sousl As Decimal, _
                            ByVal Souje As Decimal)
        'ReAdd 工行的行，需调sousl，souje为修改中金额，SL
        REM 金额发生变更时，更新单头合计值
        REM row_proc =1 新增行 2 删除行 3 修改行 4 删除 ReAdd工行5 工行删除 6 清空 
        Class_Dgv.DgvRow_Row_Set_Color(dr, "数量")

        REM 解决引用单据时，未收款为负，金额在汇总时变为正数的问题 20090505

        Dim Row_Je As Decimal = 0
        Dim Row_SL As Decimal = 0

        Dim Sou_Hjje_label As Decimal = 0
        Dim Sou_hjsl_label As Decimal = 0

        ' Text that is not numeric counts as 0.
        If IsNumeric(txthjje.Text) Then Sou_Hjje_label = txthjje.Text
        If IsNumeric(txthjsl.Text) Then Sou_hjsl_label = txthjsl.Text

        Select Case Row_Proc
            ' The new temporary record is found again later by TempSave_Djbh_Rq together with the
            ' row's 序号.
            Case 1
                'TempSave_Djbh_Rq'为临时文件中添加新行的查找键，若建单时未生成过TempSave_Djbh_Rq。则将其设置为当前日期时间即可
                Add_Rec(New _TempSave() With _
                        {.Djbh_RQ = TempSave_Djbh_Rq, _
                        .dwmc = Uc_kh1.Getmc, _
                        .Ywlx = Cur_Dj_Type, _
                        .Ck = cmbck.Text, _
                        .TH_Flag = TH_Flag, _
                        .RowNum = dr.Cells("序号").Value, _
                        .Spbh = dr.Cells("商品编号").Value, _
                        .Ys = dr.Cells("颜色").Value, _
                        .Cm = dr.Cells("尺码").Value, _
                        .Dj = dr.Cells("单价").Value, _
                        .SL = dr.Cells("数量").Value, _
                        .ZK = dr.Cells("折扣").Value}) '不需保存金额，保存后需自动计算，存入库表无实意。

                Row_Je = dr.Cells("金额").Value : Row_SL = dr.Cells("数量").Value

                txthjje.Text = (Sou_Hjje_label + Row_Je).ToString(LOA_Str_dj_xsd)
                txthjsl.Text = (Sou_hjsl_label + Row_SL).ToString(OC_format_Num)

            ' Sousl and Souje are the row's values before the edit, so the new total is the old
            ' total minus the old row plus the new row, e.g. 100 - 18 + 27 = 109.
            Case 3

                Chg_SL_DJ_ZK(TempSave_Djbh_Rq, dr.Cells("序号").Value, dr.Cells("数量").Value, dr.Cells("单价").Value, dr.Cells("折扣").Value)

                Row_Je = dr.Cells("金额").Value : Row_SL = dr.Cells("数量").Value

                txthjje.Text = (Sou_Hjje_label - Souje + Row_Je).ToString(LOA_Str_dj_xsd)
                txthjsl.Text = (Sou_hjsl_label - Sousl + Row_SL).ToString(OC_format_Num)

            ' The row's current values are subtracted, which requires this call to happen before
            ' the row leaves the grid. Sousl and Souje are not used in this case.
            Case 2

                REM 删除整行
                Del_Rec(TempSave_Djbh_Rq, dr.Cells("序号").Value)

                Row_Je = dr.Cells("金额").Value : Row_SL = dr.Cells("数量").Value

                txthjje.Text = (Sou_Hjje_label - Row_Je).ToString(LOA_Str_dj_xsd)
                txthjsl.Text = (Sou_hjsl_label - Row_SL).ToString(OC_format_Num)

            ' Clearing sets all four totals to zero and deletes the temporary records under the
            ' current key. When there is no key yet, the current time in yyyy-MM-dd HH:mm:ss form
            ' becomes the key.
            Case 4

                txthjje.Text = (0).ToString(LOA_Str_dj_xsd)
                txthjsl.Text = (0).ToString(OC_format_Num)
                txtysje.Text = (0).ToString(OC_format_Num)
                txtqlje.Text = (0).ToString(OC_format_Num)

                REM 删除添加、删除时创建的临时文件，从后新建出现创建临时文件

                If TempSave_Djbh_Rq <> "" Then
                    Del_ALL(TempSave_Djbh_Rq)
                Else
                    TempSave_Djbh_Rq = Now.ToString("yyyy-MM-dd HH:mm:ss")
                End If

            Case 5

                REM ReAdd的时候，无论是单据发生关联，sousl,souje传-1,-1，若是撤消对 应收款的关联
                REM 则首先将原关联在 sousl，souje中传人原应收款及数量，新加的行，再加上新的应收款即可

        End Select

        REM 若是审核单发生余额调整，也可不调用此功能

        Dim Row_yszk As Decimal = 0
        Dim Row_QL As Decimal = 0
        Dim Row_hjje As Decimal = 0

        If IsNumeric(txtysje.Text) Then Row_yszk = txtysje.Text
        If IsNumeric(txtqlje.Text) Then Row_QL = txtqlje.Text
        If IsNumeric(txthjje.Text) Then Row_hjje = txthjje.Text

        ' 应收款 = total - received - 去零, e.g. 109 - 50 - 0.5 = 58.5.
        txtyszk.Text = (Row_hjje - Row_yszk - Row_QL).ToString(LOA_Str_dj_xsd)

    End Sub


    Private Sub Btncls_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btncls.Click
        Clear_val(True)
    End Sub


    ''' <summary>
    ''' Empties the bound DataTable while keeping its columns, then resets the totals and the
    ''' temporary records through JE_Row_Chg case 4.
    ''' </summary>
    Private Sub Clear_DGV()
        Dt = New DataTable
        Dt = DGV.DataSource
        Dt.Clear()
        DGV.DataSource = Dt
        JE_Row_Chg(4, Nothing, 0, 0)
        REM 删除所有行的时候，调整日期
    End Sub


    Private Sub Btndelrow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btndelrow.Click
        Del_Row()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then removes either the selected rows or, if none are selected, the
    ''' current row. Finally it renumbers 序号.
    ''' </summary>
    Private Sub Del_Row()

        If MessageBox.Show("您确认要删除商品吗？", "删除提示", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub

        Dim bool As Boolean = False

        ' The loop runs from the last row upward so that RemoveAt does not shift the indexes still
        ' to be visited. The totals are adjusted before each removal.
        For Row_Num As Integer = DGV.Rows.Count - 1 To 0 Step -1
            If DGV.Rows(Row_Num).Selected Then
                JE_Row_Chg(2, DGV.Rows(Row_Num), DGV.Rows(Row_Num).Cells("数量").Value, DGV.Rows(Row_Num).Cells("金额").Value)
                REM 此时还没有reading，所以
                DGV.Rows.RemoveAt(Row_Num)
                bool = True
            End If
        Next

        If Not bool Then
            If Not DGV.CurrentRow Is Nothing Then
                JE_Row_Chg(2, DGV.CurrentRow, DGV.CurrentRow.Cells("数量").Value, DGV.CurrentRow.Cells("金额").Value)
                DGV.Rows.Remove(DGV.CurrentRow)
                bool = True
            End If
        End If

        If bool Then
            Class_Dgv.OC_Dgv_XH_rewrite()
        Else
            MsgBox("您还没有选中商品，请点击表格选择商品")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Sorting on each column alternates. A blank or asc entry in DGVCOL_Sort sorts ascending and
    ''' stores desc for the next click.
    ''' </summary>
    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick

        Dim dt1 As DataView = Dt.DefaultView
        Dim SortStr As String

        If DGVCOL_Sort(e.ColumnIndex) = "" Or DGVCOL_Sort(e.ColumnIndex) = "asc" Then
            SortStr = "asc"
            DGVCOL_Sort(e.ColumnIndex) = "desc"
        Else
            SortStr = "desc"
            DGVCOL_Sort(e.ColumnIndex) = "asc"
        End If

        dt1.Sort = DGV.Columns(e.ColumnIndex).Name & " " & SortStr
        ' ToTable replaces Dt with a sorted copy, which is then rebound to the grid.
        Dt = dt1.ToTable
        DGV.DataSource = Dt
        Class_Dgv.OC_Dgv_XH_rewrite()
        ' After renumbering, the temporary records are rebuilt from the grid, because they are
        ' addressed by 序号. Pf_zsd is passed here whatever the document type.
        Re_Creat_ALL(TempSave_Djbh_Rq, Uc_kh1.Getmc, cmbck.Text, YwDj_Type.Pf_zsd, TH_Flag, DGV)

    End Sub

    Private Sub BtnDgvSet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click

        ' The column menu opens modally at the mouse position. Check_Qx runs after it closes to
        ' reapply the permission rules.
        Dim form As frmDgvMenu = New frmDgvMenu(Me, DGV, "", DGVCOL_name, Get_DGVCOL_DispFlag)
        form.Left = MousePosition.X
        form.Top = MousePosition.Y
        form.ShowDialog()
        form.Dispose()
        Check_Qx()
    End Sub


    Private Sub BtnPrn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        REM 修改时，打印原单，不再打印修改过的单。只有当引入原单时，存在打印修改过的单据。
        REM 20100423 修改原单，只需在在此加入判断，获得输入的引入单据的单据编号，单据类型 即可
        If BtnSave.Enabled And BtnSave.Visible Then
            ' While the save button is enabled and visible, printing is refused unless
            ' LOA_Int_dj_nosave_prn is nonzero. An unsaved document prints as Pf_ydd, and
            ' otherwise it prints as Pf_zsd.
            If LOA_Int_dj_nosave_prn = 0 Then MessageBox.Show("请先保存单据，再进行打印！") : Exit Sub
            Prn_Dj(YwDj_Type.Pf_ydd, "", False, "")
        Else
            Prn_Dj(YwDj_Type.Pf_zsd, "", False, "")
        End If
    End Sub

    Private Sub Btnclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

End Class
