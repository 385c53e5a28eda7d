' Shows a grid of purchase candidates and turns it into one purchase-order window per supplier.
' Set_DataSource binds the table through Class_Dgv, fills each row's supplier name and supplier
' price, leaves only quantity, unit price and discount editable, and totals quantity and amount
' into two labels. Edits, price selection, supplier changes and deletions recompute a row's amount
' as discount × quantity × unit price and keep the labels in step through JE_Row_Chg. The create
' button gathers distinct suppliers, and for each one GetSL fills the shared IN_ arrays before a
' new purchase form is opened. Option Compare Text makes every string comparison here
' case-insensitive, including supplier-name matching.
Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyInData.Mdl_导入数据
Imports WindowsApplication1.MyVal.Mdl_全局常量
Public Class Frmjh_Creat_Select


    Dim Dt As New DataTable
    Private Class_Dgv As New Class_SQLRD_DT_DGV
    Private SP As New Class_SP
    Private GYS As New Class_GYS
    '供应商下拉框
    Private WithEvents CmbGys As New ComboBox
    ''' <summary>
    ''' Must run before the form is used: it binds the grid and computes the starting totals, which
    ''' JE_Row_Chg later adjusts incrementally instead of resumming.
    ''' </summary>
    Sub Set_DataSource(ByRef _Dt As DataTable)
        Dt = _Dt
        Class_Dgv.T_Dt = Dt
        Class_Dgv.T_Dgv = DGV
        Class_Dgv.T_Add_NO = True
        Class_Dgv.T_RowHeadersVisible = True
        Class_Dgv.T_table_Name = Me.Name & "." & DGV.Name
        Class_Dgv.OC_Dt_To_Dgv()
        DGv_Fill_Gys()
        DGV.Controls.Add(CmbGys)
        Fill_gys_Cmb_bh_mc(Nothing, CmbGys)
        CmbGys.Visible = False
        DGV.ReadOnly = False
        ' Every column except quantity, unit price and discount becomes read-only, so the supplier
        ' changes only through the combo or the supplier button.
        For ijl As Integer = 0 To DGV.Columns.Count - 1
            Select Case DGV.Columns(ijl).Name
                Case "进货数", "进货单价" : Continue For
                Case "折扣" : Continue For
                Case Else : DGV.Columns(ijl).ReadOnly = True
            End Select
        Next
        Dim HJJE As Decimal = 0D, HJSL As Decimal = 0D
        ' Starting totals come from the cells. For example, rows with quantity 2 and 3 and amounts
        ' 10 and 15 give a quantity total of 5 and an amount total of 25.
        For Each NrowDGV As DataGridViewRow In DGV.Rows
            HJSL += NrowDGV.Cells("进货数").Value
            HJJE += NrowDGV.Cells("金额").Value
        Next
        Lbhjje.Text = HJJE.ToString(LOA_Str_dj_xsd)
        LBhjsl.Text = HJSL.ToString(OC_format_Num)
    End Sub

    '填写供应商、供应商价格
    Private Sub DGv_Fill_Gys()
        For Each NrowDGV As DataGridViewRow In DGV.Rows
            ' Each row's supplier name is looked up by product number, and Cmp_GYsDj then derives
            ' that row's supplier price from the name.
            NrowDGV.Cells("供应商").Value = SP.Get_SpJh_ALLGys_Mc_Text(NrowDGV.Cells("商品编号").Value)
            Cmp_GYsDj(NrowDGV)
        Next
    End Sub

    '修改进货数、单价，刷新表格金额
    Private Sub DGV_CellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        Dim dvc As Decimal, djj As Decimal
        Dim irow As Integer
        Dim Colname As String
        Dim jsj As Decimal, jsl As Decimal, zk As Decimal

        ' Only the three editable columns are validated. Setting e.Cancel keeps the user in the
        ' cell until the input is numeric.
        irow = e.RowIndex
        Colname = DGV.Columns(e.ColumnIndex).Name.ToString
        Select Case Colname
            Case "进货数", "进货单价"
            Case "折扣"
            Case Else : Return
        End Select
        Try
            If Not IsNumeric(e.FormattedValue.ToString) Then
                e.Cancel = True
                MsgBox("要求录入数字！", MsgBoxStyle.Information)
                Return
            End If
            ' The row's old amount and quantity are read before the new value is written, because
            ' JE_Row_Chg case 3 subtracts them from the totals.
            jsj = 0 : jsl = 0
            If IsNumeric(DGV.Rows(e.RowIndex).Cells("金额").Value) Then jsj = DGV.Rows(e.RowIndex).Cells("金额").Value
            If IsNumeric(DGV.Rows(e.RowIndex).Cells("进货数").Value) Then jsl = DGV.Rows(e.RowIndex).Cells("进货数").Value
            Colname = DGV.Columns(e.ColumnIndex).Name.ToString
            ' A discount skips the OC_Max_Val limit and jumps to its own check at label 444.
            If Colname <> "进货数" AndAlso Colname <> "进货单价" Then GoTo 444


            If CDec(e.FormattedValue.ToString) > OC_Max_Val Then
                MsgBox("您录入的数值过大，请检查！", MsgBoxStyle.OkOnly)
                e.Cancel = True
                Return
            Else
                ' The value is written now, not after validation ends, so the amount computed
                ' below already uses it.
                DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = CDec(e.FormattedValue.ToString)
            End If
444:        If Colname = "折扣" Then
                zk = CDec(e.FormattedValue.ToString)
                If Check_Zk_validate_Flag(zk) = False Then
                    e.Cancel = True : Return
                Else
                    DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = zk
                End If
            End If
            zk = DGV.Rows(e.RowIndex).Cells("折扣").Value
            djj = DGV.Rows(e.RowIndex).Cells("进货单价").Value
            dvc = DGV.Rows(e.RowIndex).Cells("进货数").Value
            ' Example: discount 0.9, quantity 10 and unit price 5 give an amount of 45.
            DGV.Rows(e.RowIndex).Cells("金额").Value = zk * dvc * djj
            JE_Row_Chg(3, DGV.Rows(e.RowIndex), jsl, jsj)
        Catch ex As Exception
            e.Cancel = True
            MsgBox("要求录入数字！", MsgBoxStyle.Information)
        End Try
    End Sub

    '供应商下拉框可见、索引位置、填写内容
    Private Sub DGV_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.CurrentCellChanged
        Dim rect As Rectangle
        Dim hjmc1 As String
        Try
            ' When a supplier cell becomes current, the combo is sized and placed over it and
            ' takes focus. Any exception, such as CurrentCell being Nothing, is swallowed and
            ' leaves the combo as it was.
            Dim c As Integer = DGV.CurrentCell.ColumnIndex
            If c = DGV.Columns("供应商").Index Then
                rect = DGV.GetCellDisplayRectangle(DGV.CurrentCell.ColumnIndex, DGV.CurrentCell.RowIndex, True)
                hjmc1 = DGV.CurrentCell.Value.ToString
                ' Setting the text raises TextChanged. That handler writes the same text back to
                ' the cell and recomputes the totals.
                CmbGys.Text = DGV.CurrentCell.Value.ToString
                CmbGys.Location = New Point(rect.Left, rect.Top)
                CmbGys.Width = rect.Width
                CmbGys.Height = rect.Height
                CmbGys.Font = DGV.DefaultCellStyle.Font
                CmbGys.Visible = True
                CmbGys.Focus()
            Else
                CmbGys.Visible = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    '下拉框失去焦点 隐藏
    Private Sub CmbGys_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbGys.LostFocus
        CmbGys.Visible = False
    End Sub

    '下拉框文字变动，根据文字修改表格
    Private Sub cmbgys_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbGys.TextChanged
        ' Each keystroke or selection writes the text into the current cell and refreshes that
        ' row's supplier price. JE_Row_Chg case 5 then rebuilds both totals from every row.
        If IsNothing(DGV.CurrentCell) Then Return
        DGV.CurrentCell.Value = CmbGys.Text
        Cmp_GYsDj(DGV.Rows(DGV.CurrentCell.RowIndex))
        JE_Row_Chg(5, Nothing, 0, 0)
    End Sub

    '推动滚轴，下拉框隐藏
    Private Sub dgv_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DGV.Scroll
        ' The combo's position is set only when the current cell changes, so after a scroll it
        ' would no longer sit over its cell.
        CmbGys.Visible = False
    End Sub
    '改变列宽，下拉框隐藏
    Private Sub dgv_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        CmbGys.Visible = False
    End Sub

    '金额变动
    '参数1 = （1,金额已被修改；供应商价格也修改） （2，删除行） （3，修改数量、进货单价、折扣）（4，合计清零）（5，只有供应商，重新计算）
    Private Sub JE_Row_Chg(ByVal Row_Proc As Integer, ByVal dr As DataGridViewRow, ByVal Sousl As Decimal, ByVal Souje As Decimal)
        Class_Dgv.DgvRow_Row_Set_Color(dr, "进货数")
        Dim jesel As Decimal = 0, jinsel As Decimal = 0, hjje As Decimal = 0, hjsl As Decimal = 0
        If IsNumeric(Lbhjje.Text) Then hjje = Lbhjje.Text
        If IsNumeric(LBhjsl.Text) Then hjsl = LBhjsl.Text
        Select Case Row_Proc
            Case 1
                jesel = dr.Cells("金额").Value : jinsel = dr.Cells("进货数").Value
                Lbhjje.Text = (hjje + jesel).ToString(LOA_Str_dj_xsd)
                LBhjsl.Text = (hjsl + jinsel).ToString(OC_format_Num)
            Case 3
                jesel = dr.Cells("金额").Value : jinsel = dr.Cells("进货数").Value
                Lbhjje.Text = (hjje - Souje + jesel).ToString(LOA_Str_dj_xsd)
                LBhjsl.Text = (hjsl - Sousl + jinsel).ToString(OC_format_Num)
            Case 2
                jesel = dr.Cells("金额").Value : jinsel = dr.Cells("进货数").Value
                Lbhjje.Text = (hjje - jesel).ToString(LOA_Str_dj_xsd)
                LBhjsl.Text = (hjsl - jinsel).ToString(OC_format_Num)
            Case 4
                Lbhjje.Text = (0).ToString(LOA_Str_dj_xsd) : LBhjsl.Text = (0).ToString(OC_format_Num)
            Case 5
                hjje = 0D : hjsl = 0D
                For idR As Integer = 0 To DGV.Rows.Count - 1
                    hjje += DGV.Rows(idR).Cells("进货单价").Value * DGV.Rows(idR).Cells("进货数").Value * DGV.Rows(idR).Cells("折扣").Value
                    hjsl += DGV.Rows(idR).Cells("进货数").Value
                Next
                LBhjsl.Text = hjsl.ToString
                Lbhjje.Text = hjje.ToString(LOA_Str_dj_xsd)
        End Select

    End Sub

    Private Sub Btndelrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelrow.Click
        Del_Row()
    End Sub

    Private Sub Del_Row()
        Dim f_Del As Boolean
        If MessageBox.Show("您确认要删除商品吗？", "删除提示", MessageBoxButtons.YesNo) = DialogResult.No Then Return
        f_Del = False
        ' The loop runs backwards so that RemoveAt does not shift rows that have not been visited
        ' yet.
        For ij As Integer = DGV.Rows.Count - 1 To 0 Step -1
            If DGV.Rows(ij).Selected Then
                JE_Row_Chg(2, DGV.Rows(ij), DGV.Rows(ij).Cells("进货数").Value, DGV.Rows(ij).Cells("金额").Value)
                DGV.Rows.RemoveAt(ij)
                f_Del = True
            End If
        Next
        ' When no rows are selected, the current row is deleted instead.
        If Not f_Del Then
            If Not DGV.CurrentRow Is Nothing Then
                JE_Row_Chg(2, DGV.CurrentRow, DGV.CurrentRow.Cells("进货数").Value, DGV.CurrentRow.Cells("金额").Value)
                DGV.Rows.Remove(DGV.CurrentRow)
                f_Del = True
            End If
        End If
        If f_Del Then
            ' Class_Dgv.OC_Dgv_XH_rewrite runs only when at least one row was removed.
            Class_Dgv.OC_Dgv_XH_rewrite()
        Else
            MsgBox("您还没有选中商品，请点击表格选择商品")
        End If
    End Sub

    '选择进价
    Private Sub BtnSelect_Dj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_Dj.Click
        ' The chosen text is used directly as a column name, and every row's unit price is copied
        ' from that column.
        Using FrmSdj As New FrmSelect_Info("进货单价:", "供应商价", {"进货价", "最后进货价", "供应商价"})
        Dim jes As Decimal, jsl As Decimal, sl As Decimal, hjje As Decimal, hjsl As Decimal
        If FrmSdj.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        For Each NRow As DataGridViewRow In DGV.Rows
            ' Here hjje and hjsl hold this row's old amount and quantity, not grand totals. They
            ' are passed to JE_Row_Chg as Souje and Sousl.
            hjje = 0D : hjsl = 0D : jes = 0D : jsl = 0D : sl = 0D
            If IsNumeric(NRow.Cells("金额").Value) Then hjje = NRow.Cells("金额").Value
            If IsNumeric(NRow.Cells("进货数").Value) Then hjsl = NRow.Cells("进货数").Value
            NRow.Cells("进货单价").Value = NRow.Cells(FrmSdj.cmblb.Text).Value
            jes = NRow.Cells("折扣").Value : jsl = NRow.Cells("进货单价").Value : sl = NRow.Cells("进货数").Value
            NRow.Cells("金额").Value = jes * sl * jsl
            JE_Row_Chg(3, NRow, hjsl, hjje)
        Next NRow
        End Using
    End Sub

    '选择供应商
    Private Sub BtnSelect_Gys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_Gys.Click
        Using Frmgys As New FrmSelect_gys(False, "")
        Dim r As Integer
        If Frmgys.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        ' Yes applies the supplier to all rows, No only to selected rows, and Cancel changes
        ' nothing.
        r = MsgBox("选择的商品:" & vbCrLf & "是(Yes):所有商品" & vbCrLf & "否(No ):选中的商品" & vbCrLf & "取消(Cancel):返回", MsgBoxStyle.YesNoCancel)
        If r = MsgBoxResult.Cancel Then Exit Sub
        For Each NRow As DataGridViewRow In DGV.Rows
            ' And binds tighter than Or, so the condition reads: Yes, or (No and the row is
            ' selected).
            If r = MsgBoxResult.Yes Or r = MsgBoxResult.No And NRow.Selected = True Then
                NRow.Cells("供应商").Value = Frmgys.Uc_Gys1.Getmc
                Cmp_GYsDj(NRow)
            End If
        Next NRow
        JE_Row_Chg(5, Nothing, 0, 0)
        End Using
    End Sub

    ''' <summary>
    ''' Finds the supplier number from the row's supplier name. An empty number sets the supplier
    ''' price to 0; otherwise the price for this product and supplier is fetched.
    ''' </summary>
    Private Sub Cmp_GYsDj(ByVal dr As DataGridViewRow)
        Dim Gysbh As String
        Gysbh = GYS.Get_Gys_BH(dr.Cells("供应商").Value)
        If Gysbh = "" Then dr.Cells("供应商价").Value = 0 : Return
        dr.Cells("供应商价").Value = SP.Get_Gys_dj(dr.Cells("商品编号").Value, Gysbh, "")
    End Sub

    Private Sub BtnCreatDJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCreatDJ.Click
        Dim objstrarr() As String = Nothing, strarr_rwcount As Integer = -1, iobjstr As String = ""
        ' Rows with quantity 0 are skipped. Any other row whose supplier name does not exist stops
        ' the whole action before any window opens. Distinct names are kept in order of first
        ' appearance: rows A, B, A give {A, B}, strarr_rwcount 1, and two windows.
        For ij As Integer = 0 To DGV.Rows.Count - 1
            If DGV.Rows(ij).Cells("进货数").Value = 0 Then Continue For
            If Not GYS.Check_Exist_Gysmc(DGV.Rows(ij).Cells("供应商").Value) Then MessageBox.Show("表格第" & (ij + 1).ToString & "行的供应商还没有选择 或是 供应商名称不正确！" & vbCrLf & "请鼠标点击供应商进行选择！") : Return
            iobjstr = DGV.Rows(ij).Cells("供应商").Value
            If Check_arr_samp_strval(objstrarr, iobjstr) = False Then strarr_rwcount += 1 : ReDim Preserve objstrarr(strarr_rwcount) : objstrarr(strarr_rwcount) = iobjstr
        Next ij
        ' With no qualifying rows, strarr_rwcount stays −1 and nothing is created. The result of
        ' each Creat_JHD call is not checked, so a failure for one supplier does not stop the
        ' others.
        For kj As Integer = 0 To strarr_rwcount
            Creat_JHD(objstrarr(kj))
        Next kj
    End Sub

    '生成进货单
    Private Function Creat_JHD(ByVal gysmc As String) As Boolean
        ' The shared arrays are filled first, so they hold this supplier's rows when IN_Add_SP
        ' runs. With no rows, no window is opened.
        If Not GetSL(gysmc) Then Return False
        Dim NewFrmjh As Frmjh = Creat_New_Windows_Cg_jh("")
        If IsNothing(NewFrmjh) Then Return False
        NewFrmjh.WindowState = FormWindowState.Normal
        NewFrmjh.Uc_Gys1.SetMc(gysmc)
        ' A window whose IN_Add_SP returns False is disposed and the method returns False.
        If NewFrmjh.IN_Add_SP(True, True) = False Then NewFrmjh.Dispose() : Return False
        Return True
    End Function

    '生成进货单阀值数
    Private Function GetSL(ByVal gysmc As String) As Boolean
        ' Resetting the count to −1 rebuilds the shared arrays from scratch for this supplier.
        ' ReDim Preserve then grows all six arrays by one element for each matching row.
        IN_Rec_num = -1
        For ij As Integer = 0 To DGV.Rows.Count - 1
            ' Rows whose quantity is non-numeric or zero are left out of the order.
            If IsNumeric(DGV.Rows(ij).Cells("进货数").Value) Then Else Continue For
            If CDec(DGV.Rows(ij).Cells("进货数").Value) = 0 Then Continue For
            If gysmc = DGV.Rows(ij).Cells("供应商").Value Then
                IN_Rec_num += 1
                ReDim Preserve IN_spbh(IN_Rec_num), IN_ys(IN_Rec_num), IN_cm(IN_Rec_num), IN_SL(IN_Rec_num), IN_DJ(IN_Rec_num), IN_ZK(IN_Rec_num)
                IN_spbh(IN_Rec_num) = DGV.Rows(ij).Cells("商品编号").Value
                IN_ys(IN_Rec_num) = OC_DbFiledVal_Ret_StrVal(DGV.Rows(ij).Cells("颜色").Value) : IN_cm(IN_Rec_num) = OC_DbFiledVal_Ret_StrVal(DGV.Rows(ij).Cells("尺码").Value)
                IN_SL(IN_Rec_num) = DGV.Rows(ij).Cells("进货数").Value
                IN_DJ(IN_Rec_num) = DGV.Rows(ij).Cells("进货单价").Value
                IN_ZK(IN_Rec_num) = DGV.Rows(ij).Cells("折扣").Value
            End If
        Next
        If IN_Rec_num = -1 Then Return False
        Return True
    End Function

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub
    'prn
    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        Dim FrmPrn As New frmprndgv(DGV, Me.Name & "." & DGV.Name, "生成进货单", "")
        ' If the print form is unavailable or already disposed, printing is skipped without
        ' showing a dialog.
        If FrmPrn Is Nothing OrElse FrmPrn.IsDisposed Then Return
        FrmPrn.ShowDialog()
        FrmPrn.Dispose()
    End Sub

    'look sp
    Private Sub btnlooksp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlooksp.Click
        Look_Doc()
    End Sub

    'look doc
    Private Sub Look_Doc()
        ' The product number comes from the current row, so a current row is required before the
        ' product window is opened.
        If DGV.CurrentRow Is Nothing Then MsgBox("请先在表格中选中商品！", MsgBoxStyle.Information) : Exit Sub
        Dim class_Sp As New Class_SP
        class_Sp.OPEN_window_SP_Look(DGV.Rows(DGV.CurrentRow.Index).Cells("商品编号").Value.ToString)
    End Sub

    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Dim tem_Rjfrm As Form = Me
        SetIcon(tem_Rjfrm)
    End Sub

End Class
