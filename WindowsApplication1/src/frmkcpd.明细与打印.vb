' Handles the stock-count grid for frmkcpd: it recalculates rows, keeps the total labels current,
' deletes and sorts rows, prints, and guards closing and saving. Every add, change, delete or
' clear of a row goes through JE_Row_Chg. That method updates the running totals in the LB* labels
' by difference instead of summing the grid again, so each caller must report every change exactly
' once. When PD_MODE is "盘点", each grid change is also mirrored into MyTempSave.Mdl_临时文件 records
' keyed by TempSave_Djbh_Rq. Prn_Dj copies the labels and grid into a DataSet for a FastReport
' template.
Option Compare Text

Imports System.Data.SqlClient
Imports WindowsApplication1.Fastreport_Prn

Partial Public Class frmkcpd
    Inherits System.Windows.Forms.Form

    '--临时保存 的单据编号及日期
    '--来源单据的编号

    '----DataGridView 操作相关
    '----各列名称
    '--各列的排序方式

    Private Sub JE_Row_Chg(ByVal Row_Proc As Integer, ByVal dr As DataGridViewRow,
                           ByVal Sousl As Decimal, ByVal Souje As Decimal)
        '自动计算盘点金额合计及数量合计方法--
        Dim _Dgv_PD_JE As Decimal = 0
        ' Row_Proc selects the action: 1 adds, 2 deletes, 3 changes quantity, 4 clears all, and 5
        ' only recomputes the difference labels. Sousl and Souje are the row's old quantity and
        ' amount, and only case 3 reads them.
        Dim _Dgv_PD_sl As Decimal = 0
        Dim _HJ_PD_JE As Decimal = 0
        Dim _HJ_pd_sl As Decimal = 0

        ' A label that is not numeric counts as zero, so an empty total label starts the running
        ' sum at 0.
        If IsNumeric(LBhjje.Text) Then _HJ_PD_JE = LBhjje.Text
        If IsNumeric(LBhjsl.Text) Then _HJ_pd_sl = LBhjsl.Text

        If Not IsNothing(dr) Then
            ' For example, 成本单价 12.5 × 盘点数量 4 gives 盘点金额 50. With 盘点前数量 6, 盈亏数量 is -2, and with
            ' 盘点前金额 75, 盈亏金额 is -25.
            dr.Cells("盘点金额").Value = dr.Cells("成本单价").Value * dr.Cells("盘点数量").Value
            dr.Cells("盈亏数量").Value = dr.Cells("盘点数量").Value - dr.Cells("盘点前数量").Value
            dr.Cells("盈亏金额").Value = dr.Cells("盘点金额").Value - dr.Cells("盘点前金额").Value

            _Dgv_PD_JE = dr.Cells("盘点金额").Value
            _Dgv_PD_sl = dr.Cells("盘点数量").Value
        End If

        Class_Dgv.DgvRow_Row_Set_Color(dr, "盈亏数量")

        Select Case Row_Proc
            Case 1
                '此处为增加某行
                If PD_MODE = "盘点" Then
                    MyTempSave.Mdl_临时文件.Add_Rec(
                    New MyTempSave._TempSave With {.Djbh_RQ = Me.TempSave_Djbh_Rq, .dwmc = "", .Ywlx = YwDj_Type.Pd_zsd,
                                                        .Ck = cmbck.Text, .TH_Flag = False, .RowNum = dr.Cells("序号").Value,
                                                        .Spbh = dr.Cells("商品编号").Value, .Ys = dr.Cells("颜色").Value, .Cm = dr.Cells("尺码").Value,
                                                        .Dj = dr.Cells("成本单价").Value, .SL = dr.Cells("盘点数量").Value, .ZK = 1}
                )
                End If

                ' The label totals are adjusted by the new row's values rather than summed again,
                ' so the labels are only right if every earlier change also came through here.
                Me.LBhjje.Text = (_HJ_PD_JE + _Dgv_PD_JE).ToString(LOA_Str_dj_xsd)
                Me.LBhjsl.Text = (_HJ_pd_sl + _Dgv_PD_sl).ToString(OC_format_Num)

                Me.LBpdqhjje.Text = (CDec(Me.LBpdqhjje.Text) + CDec(dr.Cells("盘点前金额").Value)).ToString(LOA_Str_dj_xsd)
                Me.LBpdqhjsl.Text = (CDec(Me.LBpdqhjsl.Text) + CDec(dr.Cells("盘点前数量").Value)).ToString(OC_format_Num)

            Case 3
                '此处为改变某行数量 
                If PD_MODE = "盘点" Then
                    MyTempSave.Mdl_临时文件.Chg_SL_DJ_ZK(Me.TempSave_Djbh_Rq, dr.Cells("序号").Value,
                             dr.Cells("盘点数量").Value, dr.Cells("成本单价").Value, 1)
                End If
                ' The old row values are swapped for the new ones. For example, a total of 500, an
                ' old amount of 40 and a new amount of 60 give 520.
                Me.LBhjje.Text = ((_HJ_PD_JE - Souje) + _Dgv_PD_JE).ToString(LOA_Str_dj_xsd)
                Me.LBhjsl.Text = ((_HJ_pd_sl - Sousl) + _Dgv_PD_sl).ToString(OC_format_Num)
            Case 2
                '此处为删除某行
                If PD_MODE = "盘点" Then MyTempSave.Mdl_临时文件.Del_Rec(Me.TempSave_Djbh_Rq, dr.Cells("序号").Value)
                ' Deleting subtracts the row's current cells, so the row must still exist when
                ' this runs.
                Me.LBhjje.Text = (_HJ_PD_JE - _Dgv_PD_JE).ToString(LOA_Str_dj_xsd)
                Me.LBhjsl.Text = (_HJ_pd_sl - _Dgv_PD_sl).ToString(OC_format_Num)

                Me.LBpdqhjje.Text = CDec(CDec(Me.LBpdqhjje.Text) - dr.Cells("盘点前金额").Value).ToString(LOA_Str_dj_xsd)
                Me.LBpdqhjsl.Text = CDec(CDec(Me.LBpdqhjsl.Text) - dr.Cells("盘点前数量").Value).ToString(OC_format_Num)
            Case 4
                '此处为移除所有行
                Me.LBhjje.Text = (0).ToString(LOA_Str_dj_xsd)
                Me.LBhjsl.Text = (0).ToString(OC_format_Num)

                Me.LBpdqhjje.Text = (0).ToString(LOA_Str_dj_xsd)
                Me.LBpdqhjsl.Text = (0).ToString(OC_format_Num)
                If PD_MODE = "盘点" Then

                    ' When no temp-save key exists yet, the current timestamp becomes the key for
                    ' later temp records.
                    If Not Me.TempSave_Djbh_Rq = "" Then
                        MyTempSave.Mdl_临时文件.Del_ALL(Me.TempSave_Djbh_Rq)
                    Else
                        Me.TempSave_Djbh_Rq = Now.ToString("yyyy-MM-dd HH:mm:ss")
                    End If
                End If
            Case 5
        End Select
        '表格合计项的计算
        '计算汇总盘点完金额
        Dim JE_Sum As Decimal = 0
        If IsNumeric(Me.LBpdqhjje.Text) Then JE_Sum = Me.LBpdqhjje.Text
        Dim SL_SUM As Decimal = 0
        If IsNumeric(Me.LBpdqhjsl.Text) Then SL_SUM = Me.LBpdqhjsl.Text

        ' The difference totals are the count totals minus the pre-count totals. For example, 520
        ' − 480 gives 40.
        Me.Lbykhjje.Text = (CDec(Me.LBhjje.Text) - JE_Sum).ToString(LOA_Str_dj_xsd)
        Me.LBykhjsl.Text = (CDec(Me.LBhjsl.Text) - SL_SUM).ToString(OC_format_Num)
    End Sub
    Private Function Check_Start_Input_Condition()
        If Me.cmbck.Text = "" Then
            MsgBox("请先选择您要盘点的仓库！")
            Return False
        End If
        Return True
    End Function
    Private Sub Btncls_Click(sender As System.Object, e As System.EventArgs) Handles Btncls.Click

        Clear_val(True)
    End Sub
    ''' <summary>
    ''' Reuses the table bound to the grid, empties it and binds it again, then zeroes all totals
    ''' through case 4.
    ''' </summary>
    Private Sub Clear_DGV()
        Dt = New DataTable
        Dt = Me.DGV.DataSource
        Dt.Clear()
        Me.DGV.DataSource = (Dt)

        JE_Row_Chg(4, Nothing, 0, 0)
    End Sub
    Private Sub Btndelrow_Click(sender As System.Object, e As System.EventArgs) Handles Btndelrow.Click

        Del_Row()
    End Sub
    Private Sub Del_Row()
        If MessageBox.Show("您确认要删除商品吗？", "删除提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub
        Dim hasselect As Boolean = False
        '先尝试用多行选中
        For i As Integer = DGV.Rows.Count - 1 To 0 Step -1
            If DGV.Rows(i).Selected Then
                ' The totals are adjusted before the row is removed, because JE_Row_Chg reads the
                ' row's cells.
                JE_Row_Chg(2, Me.DGV.Rows(i), DGV.Rows(i).Cells("盘点数量").Value, DGV.Rows(i).Cells("盘点金额").Value)
                DGV.Rows.RemoveAt(i)
                hasselect = True
            End If
        Next
        ' When nothing is selected, the current row is deleted instead.
        If Not hasselect Then
            If Me.DGV.CurrentRow IsNot Nothing Then
                JE_Row_Chg(2, Me.DGV.CurrentRow, DGV.CurrentRow.Cells("盘点数量").Value, DGV.CurrentRow.Cells("盘点金额").Value)
                DGV.Rows.Remove(Me.DGV.CurrentRow)
                hasselect = True
            End If
        End If
        If hasselect Then
            Class_Dgv.OC_Dgv_XH_rewrite()
        Else
            MsgBox("您还没有选中商品，请点击表格选择商品")
        End If
    End Sub
    Private Sub DGV_ColumnHeaderMouseClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        Dim resultDataView As DataView = Dt.DefaultView
        Dim sortOrder As String
        ' The sort direction toggles for each column. The first click, or a click after "asc",
        ' sorts ascending and stores "desc" for the next click.
        If DGVCOL_Sort(e.ColumnIndex) = "" Or DGVCOL_Sort(e.ColumnIndex) = "asc" Then
            sortOrder = "asc"
            DGVCOL_Sort(e.ColumnIndex) = "desc"
        Else
            sortOrder = "desc"
            DGVCOL_Sort(e.ColumnIndex) = "asc"
        End If
        resultDataView.Sort = DGV.Columns(e.ColumnIndex).Name & " " & sortOrder
        ' The sorted view becomes a new table that replaces Dt, so later code sees the new row
        ' order.
        Dt = resultDataView.ToTable
        DGV.DataSource = (Me.Dt)

        Class_Dgv.OC_Dgv_XH_rewrite()
        If PD_MODE = "盘点" Then
            ' The temp-save records are rebuilt from the grid in its new order.
            MyTempSave.Mdl_临时文件.Re_Creat_ALL(Me.TempSave_Djbh_Rq, "", Me.cmbck.Text, YwDj_Type.Pd_zsd, False, Me.DGV)
        End If
    End Sub
    Private Sub BtnDgvSet_Click(sender As System.Object, e As System.EventArgs) Handles BtnDgvSet.Click
        ' The column-settings dialog opens at the mouse position and is disposed after it closes.
        ' Check_Qx then runs again.
        Dim frm = New frmDgvMenu(Me, Me.DGV, "", Me.DGVCOL_name, Me.Get_DGVCOL_DispFlag)
        With frm
            .Left = MousePosition.X
            .Top = MousePosition.Y
            .ShowDialog()
            .Dispose()
        End With
        Check_Qx()
    End Sub
    Private Sub BtnPrn_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrn.Click
        ' While saving is still possible, the bill prints as Pd_ydd, and otherwise as Pd_zsd.
        ' Inside Prn_Dj, this type only decides whether the bill number is printed.
        If Me.BtnSave.Enabled And Me.BtnSave.Visible Then
            Prn_Dj(YwDj_Type.Pd_ydd)
        Else
            Prn_Dj(YwDj_Type.Pd_zsd)
        End If
    End Sub


    Public Sub Prn_Dj(ByVal Djtype As String, Optional ByVal _PrinterName As String = "", Optional ByVal _Edit_Flag As Boolean = False, Optional ByVal _FrxFilename As String = "")
        '打印单据
        Dim Rpt As FastReport.Report
        ' The three table names are the data sources the report template binds to.
        Dim ds As New DataSet
        Dim Dt_Gsxx As New DataTable
        With Dt_Gsxx
            .TableName = "公司信息"
        End With
        ds.Tables.Add(Dt_Gsxx)

        Dim Dt_Hzdj As New DataTable
        With Dt_Hzdj
            .TableName = "单据汇总"
        End With
        ds.Tables.Add(Dt_Hzdj)

        Dim Dt_Mxjl As New DataTable
        With Dt_Mxjl
            .TableName = "明细记录"
        End With
        ds.Tables.Add(Dt_Mxjl)

        Prn_Fill_Gsxx(Dt_Gsxx)

        ' The bill number is printed only for Pd_zsd or when Sou_djbh is not empty. Otherwise the
        ' field is blank.
        Dt_Add_ColAndVal_Str(Dt_Hzdj, "单据编号", CStr(IIf(Djtype = YwDj_Type.Pd_zsd Or Not Me.Sou_djbh = "", Me.Txtdjbh.Text, "")))
        Dt_Add_ColAndVal_Str(Dt_Hzdj, "制单工号", Me.txtgh.Text)
        Dt_Add_ColAndVal_Str(Dt_Hzdj, "门店名称", Me.txtStoreName.Text)
        Dt_Add_ColAndVal_Str(Dt_Hzdj, "机器编号", Me.txtjqbh.Text)
        ' "作废" is printed only when ZF_Flag is set.
        Dt_Add_ColAndVal_Str(Dt_Hzdj, "是否作废", CStr(IIf(Not Me.ZF_Flag, "", "作废")))

        Dt_Add_ColAndVal_Str(Dt_Hzdj, "制单日期", Me.DTPrq.Value.ToString(OC_format_Date))
        Dt_Add_ColAndVal_Str(Dt_Hzdj, "仓库", Me.cmbck.Text)
        Dt_Add_ColAndVal_Str(Dt_Hzdj, "单据备注", Me.cmbdjbz.Text)
        Dt_Add_ColAndVal_Str(Dt_Hzdj, "盘点数量合计", LBhjsl.Text)
        Dt_Add_ColAndVal_Str(Dt_Hzdj, "盘点金额合计", LBhjje.Text)
        Dt_Add_ColAndVal_Str(Dt_Hzdj, "盈亏数量合计", LBykhjsl.Text)
        Dt_Add_ColAndVal_Str(Dt_Hzdj, "盈亏金额合计", Lbykhjje.Text)
        Dt_Add_ColAndVal_Str(Dt_Hzdj, "盘点前数量合计", LBpdqhjsl.Text)
        Dt_Add_ColAndVal_Str(Dt_Hzdj, "盘点前金额合计", LBpdqhjje.Text)

        Prn_Fill_Dgv_To_DataTable(Dt_Mxjl, Me.DGV)

        Rpt = New FastReport.Report
        Try
        Rpt.RegisterData(ds)

        Rpt.PrintSettings.ShowDialog = False
        ' In edit mode the given template opens in the FastReport designer and nothing is printed.
        If _Edit_Flag Then
            Rpt.Load(_FrxFilename)
            Rpt.Design()
        Else
            Rpt.Load(Application.StartupPath & "\" & LOC_Str_PrnFile_pd)
            Rpt.PrintSettings.ShowDialog = False
            ' With no printer name, the frmprndj dialog picks the printer and the number of
            ' copies. Cancelling the dialog, or choosing preview, leaves without printing, and
            ' Finally still disposes the report.
            If _PrinterName = "" Then
                Using FRMYLJY As New frmprndj(Me.DGV, LOC_Str_PrnFile_pd, YwDj_Type.Pd_zsd)
                If FRMYLJY.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
                Rpt.PrintSettings.Printer = FRMYLJY.CmbPrinter.Text
                Rpt.PrintSettings.Copies = CInt(FRMYLJY.NUDcopierNum.Value)
                If FRMYLJY.Pre_Flag Then Rpt.Show(True) : Exit Sub
                End Using
            Else
                ' A printer name passed in skips the dialog and prints straight away.
                Rpt.PrintSettings.Printer = _PrinterName
            End If
            Rpt.Print()
        End If
        Finally
            Rpt.Dispose()
        End Try
    End Sub

    Private Sub Btnclose_Click(sender As System.Object, e As System.EventArgs) Handles Btnclose.Click

        Me.Close()
    End Sub
    Private Sub frmkcpd_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' When Close_Window_Prompt_Flag is off, the confirmation is skipped and the code goes
        ' straight to removing the temp records.
        If Not Close_Window_Prompt_Flag Then GoTo CL_Step
        If Me.BtnSave.Enabled And Me.BtnSave.Visible Then
            ' Confirmation is asked only when rows exist and saving is still possible. Answering
            ' No cancels the close and keeps the temp records.
            If Me.DGV.Rows.Count > 0 Then
                If MsgBox("表格里已录入了记录，您确认要关闭吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If
CL_Step:
        ' The temp records for this bill are removed once the form really closes.
        If PD_MODE = "盘点" Then MyTempSave.Mdl_临时文件.Del_ALL(Me.TempSave_Djbh_Rq)
    End Sub

    Private Sub cmbck_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbck.KeyDown, DTPrq.KeyDown, cmbdjbz.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus to the next control. From cmbdjbz, focus jumps to TxtSpbh when
            ' that box is visible.
            SelectNextControl(sender, True, True, True, True)
            If sender.name = Me.cmbdjbz.Name Then
                If Me.TxtSpbh.Visible = True Then Me.TxtSpbh.Focus()
            End If
        End If
    End Sub
    Private Sub cmbck_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbck.SelectedIndexChanged

        If DGV.Rows.Count > 0 Then
            Dim cls_sp As New Class_SP
            For i As Integer = 0 To DGV.Rows.Count - 1
                ' Changing the warehouse reloads each row's 盘点前数量 from stock for the new warehouse
                ' and recomputes 盘点前金额 from it.
                DGV.Rows(i).Cells("盘点前数量").Value = cls_sp.Get_SP_KCSL(DGV.Rows(i).Cells("商品编号").Value.ToString, _
                    DGV.Rows(i).Cells("颜色").Value.ToString, DGV.Rows(i).Cells("尺码").Value.ToString, Me.cmbck.Text)
                DGV.Rows(i).Cells("盘点前金额").Value = CDec(DGV.Rows(i).Cells("成本单价").Value * DGV.Rows(i).Cells("盘点前数量").Value).ToString(LOA_Str_dj_xsd)
            Next
            Dim JE_Sum As Decimal = 0
            Dim SL_Sum As Decimal = 0
            ' The pre-count totals are summed again from the grid rather than adjusted, because
            ' every row may have changed.
            For i As Integer = 0 To DGV.Rows.Count - 1
                JE_Sum += DGV.Rows(i).Cells("盘点前金额").Value
                SL_Sum += DGV.Rows(i).Cells("盘点前数量").Value
            Next
            Me.LBpdqhjje.Text = JE_Sum.ToString(LOA_Str_dj_xsd)
            Me.LBpdqhjsl.Text = SL_Sum.ToString(OC_format_Num)

            ' Case 5 only refreshes the difference labels, so the -1 arguments are never read.
            JE_Row_Chg(5, Nothing, -1, -1)
            If PD_MODE = "盘点" Then MyTempSave.Mdl_临时文件.Chg_CK(Me.TempSave_Djbh_Rq, Me.cmbck.Text)
        End If
    End Sub
    Private Sub BtnSave_Click(sender As System.Object, e As System.EventArgs) Handles BtnSave.Click
        Try
            ' The button disables itself while Save_dj runs, which ignores repeated clicks.
            ' Finally enables it again even when saving throws.
            If Not BtnSave.Enabled Then Exit Sub
            BtnSave.Enabled = False
            Dim ID As String
            ID = Save_dj()
            BtnSave.Enabled = True
            ' An empty ID means nothing was saved, so the form is cleared only on success.
            If Not ID = "" Then Clear_val()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            BtnSave.Enabled = True
        End Try
    End Sub

    Public Function Djsh(ByVal djbh As String) As String

        ' Passes True as Save_dj's second argument and returns its result unchanged.
        Return Save_dj(, True) '''暂只考虑 单据浏览状态下的 审核操作

    End Function
End Class
