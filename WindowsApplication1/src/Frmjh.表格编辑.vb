' Handles editing of the Frmjh item grid and keeps the form's totals and temporary records in step
' with it. Add, change and delete operations on grid rows go through JE_Row_Chg, which updates the
' running amount and quantity totals, the balance box and the Mdl_临时文件 records keyed by
' TempSave_Djbh_Rq. Sorting, warehouse changes and row deletion each rewrite those records or
' serial numbers after the grid changes. Saving, printing and the input checks sit on top of this
' shared state. With Option Compare Text, string comparisons such as the "asc"/"desc" checks
' ignore case.
Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.Public_Class
Imports WindowsApplication1.MyTempSave
Partial Public Class Frmjh
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row_Proc picks the action: 1 add, 2 delete, 3 change, 4 reset totals, 5 nothing. Sousl and
    ''' Souje are the row's old quantity and amount and are used only by case 3. Totals change by
    ''' differences from the current box values rather than being re-summed from the grid.
    ''' </summary>
    Private Sub JE_Row_Chg(ByVal Row_Proc As Integer, ByVal dr As DataGridViewRow, ByVal Sousl As Decimal, ByVal Souje As Decimal)

        Class_Dgv.DgvRow_Row_Set_Color(dr, "数量")


        Dim _dr_num As Decimal = 0
        Dim _zk As Decimal = 0
        Dim Ysje As Decimal = 0
        Dim YSsl As Decimal = 0

        ' A blank or non-numeric total box counts as 0, so the first added row starts from zero.
        If IsNumeric(txthjje.Text) Then
            Ysje = CDec(txthjje.Text)
        End If
        If IsNumeric(txthjsl.Text) Then
            YSsl = CDec(txthjsl.Text)
        End If

        Select Case Row_Proc
            Case 1 '添加行
                Mdl_临时文件.Add_Rec(New _TempSave With {.Djbh_RQ = TempSave_Djbh_Rq,
                                                         .dwmc = Uc_Gys1.Getmc,
                                                         .Ywlx = Cur_Dj_Type,
                                                         .Ck = cmbck.Text,
                                                         .TH_Flag = TH_Flag,
                                                         .RowNum = dr.Cells("序号").Value,
                                                         .Spbh = dr.Cells("商品编号").Value,
                                                         .Ys = dr.Cells("颜色").Value,
                                                         .Cm = dr.Cells("尺码").Value,
                                                         .Dj = dr.Cells("单价").Value,
                                                         .SL = dr.Cells("数量").Value,
                                                         .ZK = dr.Cells("折扣").Value})

                _dr_num = dr.Cells("金额").Value
                _zk = CDec(dr.Cells("数量").Value)
                txthjje.Text = (Ysje + _dr_num).ToString(Mdl_全局变量.LOA_Str_dj_xsd)
                txthjsl.Text = (YSsl + _zk).ToString(Mdl_全局变量.OC_format_Num)
            Case 3 '修改行
                Mdl_临时文件.Chg_SL_DJ_ZK(TempSave_Djbh_Rq, dr.Cells("序号").Value, dr.Cells("数量").Value, dr.Cells("单价").Value, dr.Cells("折扣").Value)

                _dr_num = dr.Cells("金额").Value
                _zk = CDec(dr.Cells("数量").Value)
                ' The old row value is swapped for the new one. For example, a total of 500 with
                ' the row's amount going from 100 to 150 gives 500 - 100 + 150 = 550.
                txthjje.Text = (Ysje - Souje + _dr_num).ToString(Mdl_全局变量.LOA_Str_dj_xsd)
                txthjsl.Text = (YSsl - Sousl + _zk).ToString(Mdl_全局变量.OC_format_Num)
            Case 2 '删除
                Mdl_临时文件.Del_Rec(TempSave_Djbh_Rq, dr.Cells("序号").Value)

                _dr_num = dr.Cells("金额").Value
                _zk = CDec(dr.Cells("数量").Value)
                ' Delete runs before the row leaves the grid, so its "金额" and "数量" cells can still
                ' be read here.
                txthjje.Text = (Ysje - _dr_num).ToString(Mdl_全局变量.LOA_Str_dj_xsd)
                txthjsl.Text = (YSsl - _zk).ToString(Mdl_全局变量.OC_format_Num)
            Case 4
                txthjje.Text = 0.ToString(Mdl_全局变量.LOA_Str_dj_xsd)
                txthjsl.Text = 0.ToString(Mdl_全局变量.OC_format_Num)
                txtyfje.Text = 0.ToString(Mdl_全局变量.OC_format_Num)
                txtqlje.Text = 0.ToString(Mdl_全局变量.OC_format_Num)
                ' An existing key means the records were saved, so they are dropped. With no key,
                ' the current timestamp becomes the key for new temporary records.
                If TempSave_Djbh_Rq <> "" Then '如果定单号存在 说明已保存
                    Mdl_临时文件.Del_ALL(TempSave_Djbh_Rq) '保存后清空，则在临时文件中删除该单号的所有记录
                Else
                    TempSave_Djbh_Rq = Now.ToString("yyyy-MM-dd HH:mm:ss")
                End If
            Case 5 '清空初始化

        End Select

        ' The balance is recomputed after every case: the total amount minus the paid amount in
        ' txtyfje and the amount in txtqlje, each counted as 0 when not numeric.
        Dim _xsje_ys As Decimal = 0
        If IsNumeric(txtyfje.Text) Then
            _xsje_ys = CDec(txtyfje.Text)
        End If
        Dim _cj_ys As Decimal = 0
        If IsNumeric(txtqlje.Text) Then
            _cj_ys = CDec(txtqlje.Text)
        End If


        Dim Yfje As Decimal = 0
        If IsNumeric(txthjje.Text) Then
            Yfje = CDec(txthjje.Text)
        End If
        txtyfzk.Text = (Yfje - _xsje_ys - _cj_ys).ToString(Mdl_全局变量.LOA_Str_dj_xsd)
    End Sub

    Private Sub Btncls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btncls.Click
        Clear_val(True)
    End Sub

    ''' <summary>
    ''' Clear() keeps the bound table's columns and removes only its rows; case 4 then zeroes the
    ''' totals and resets the temporary records.
    ''' </summary>
    Private Sub Clear_DGV()
        Dt = New DataTable
        Dt = DGV.DataSource
        Dt.Clear()
        DGV.DataSource = Dt

        JE_Row_Chg(4, Nothing, 0, 0)
    End Sub

    Private Sub Btndelrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btndelrow.Click
        Del_Row()
    End Sub

    Private Sub Del_Row()
        If MessageBox.Show("您确认要删除商品吗？", "删除提示", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub

        Dim antu As Boolean = False

        ' The loop runs from the last row back to the first, so RemoveAt does not shift the
        ' indexes of rows still to be visited.
        For i As Integer = DGV.Rows.Count - 1 To 0 Step -1
            If DGV.Rows(i).Selected Then '多选时删除
                JE_Row_Chg(2, DGV.Rows(i), DGV.Rows(i).Cells("数量").Value, DGV.Rows(i).Cells("金额").Value)
                DGV.Rows.RemoveAt(i)
                antu = True
            End If
        Next

        ' The current row is used only when nothing is selected, so a row is never deleted twice.
        If antu = False Then
            If DGV.CurrentRow IsNot Nothing Then '再删除光标所在行
                JE_Row_Chg(2, DGV.CurrentRow, DGV.CurrentRow.Cells("数量").Value, DGV.CurrentRow.Cells("金额").Value)
                DGV.Rows.Remove(DGV.CurrentRow)
                antu = True
            End If
        End If


        If antu Then
            ' Serial numbers are rewritten after deletion so they run without gaps.
            Class_Dgv.OC_Dgv_XH_rewrite()
        Else
            MsgBox("您还没有选中商品，请点击表格选择商品")
        End If


    End Sub

    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        Dim dv As DataView = Dt.DefaultView

        Dim _str As String

        ' DGVCOL_Sort stores each column's next direction. An empty or "asc" entry sorts ascending
        ' now and flips the entry to "desc", so repeated clicks alternate.
        If DGVCOL_Sort(e.ColumnIndex) = "" Or DGVCOL_Sort(e.ColumnIndex) = "asc" Then
            _str = "asc"
            DGVCOL_Sort(e.ColumnIndex) = "desc"
        Else
            _str = "desc"
            DGVCOL_Sort(e.ColumnIndex) = "asc"
        End If

        dv.Sort = DGV.Columns(e.ColumnIndex).Name & " " & _str
        ' The sorted view is copied to a new table, so the grid's row order itself changes. The
        ' serials and temporary records are then rebuilt in that new order.
        Dt = dv.ToTable()
        DGV.DataSource = Dt
        Class_Dgv.OC_Dgv_XH_rewrite()
        Mdl_临时文件.Re_Creat_ALL(TempSave_Djbh_Rq, Uc_Gys1.Getmc, cmbck.Text, Mdl_全局变量.YwDj_Type.Jh_zsd, TH_Flag, DGV) '排序后重新生成文件
    End Sub


    Private Sub BtnDgvSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click
        Dim MyFrm As frmDgvMenu = New frmDgvMenu(Me, DGV, "", DGVCOL_name, Me.Get_DGVCOL_DispFlag)
        MyFrm.Left = MousePosition.X '菜单窗体的左边位置=鼠标指针的X轴坐标 表示窗体显示在鼠标指针所在位置
        MyFrm.Top = MousePosition.Y '菜单窗体的顶部位置=鼠标指针的Y轴坐标
        MyFrm.ShowDialog()
        MyFrm.Dispose()
        ' Check_Qx runs again after the column menu closes, so control states are re-applied after
        ' the grid settings change.
        Check_Qx()

    End Sub

    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click


        ' An enabled, visible save button means the document is unsaved. Unsaved printing is
        ' allowed only when LOA_Int_dj_nosave_prn is not 0, and it uses the Jh_ydd type instead of
        ' Jh_zsd.
        If BtnSave.Enabled And BtnSave.Visible Then '保存可用 则在保存前打印  打印模板为 指令模式

            If Mdl_全局变量.LOA_Int_dj_nosave_prn = 0 Then
                MessageBox.Show("请先保存单据，再进行打印！")
            Else
                Prn_Dj(Mdl_全局变量.YwDj_Type.Jh_ydd, "", False, "")
            End If
        Else
            Prn_Dj(Mdl_全局变量.YwDj_Type.Jh_zsd, "", False, "")
        End If

    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Close()
    End Sub

    Private Sub cmbck_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbck.SelectedIndexChanged
        If DGV.Rows.Count > 0 Then
            Dim lsSp As Class_SP = New Class_SP
            For i As Integer = 0 To DGV.Rows.Count - 1
                ' Each row's "当前仓库库存" cell is looked up again for the newly chosen warehouse by
                ' item number, colour and size.
                DGV.Rows(i).Cells("当前仓库库存").Value = lsSp.Get_SP_KCSL(DGV.Rows(i).Cells("商品编号").Value.ToString, DGV.Rows(i).Cells("颜色").Value.ToString, DGV.Rows(i).Cells("尺码").Value.ToString, Me.cmbck.Text)
            Next
            Mdl_临时文件.Chg_CK(TempSave_Djbh_Rq, Me.cmbck.Text)
        Else
        End If
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Try
            If BtnSave.Enabled = False Then Exit Sub
            Dim Temp_dh As String

            ' The button is disabled while Save_dj runs to block a second click. Finally
            ' re-enables it even when saving throws.
            BtnSave.Enabled = False
            Temp_dh = Save_dj(False)
            BtnSave.Enabled = True

            ' Save_dj returns an empty string when nothing was saved, and the form is then left
            ' unchanged.
            If Temp_dh <> "" Then
                Clear_val(False)
            End If

        Catch ex As Exception
            MessageBox.Show("保存失败：" & ex.Message)

        Finally
            BtnSave.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' No return type is declared, so the Boolean comes back as Object. The checks run in order
    ''' (supplier exists, supplier not stopped, warehouse chosen), and the first failure shows a
    ''' message, focuses the relevant control and returns False.
    ''' </summary>
    Private Function Check_Start_Input_Condition()
        If Me.Uc_Gys1.Check_gys_Exist = False Then
            MessageBox.Show("请先选择供应商！")
            Me.Uc_Gys1.cmbgys.Focus()
            Return False
        End If
        If GYS.Check_Stop_gysbh_FLag(Me.Uc_Gys1.GetBh) = True Then
            MessageBox.Show("供应商已被停用,不可以操作!")
            Me.Uc_Gys1.cmbgys.Focus()
            Return False
        End If

        If cmbck.Text = "" Then
            MsgBox("请先选择仓库！")
            cmbck.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Adds the rule that the grid must hold at least one row on top of the starting input checks.
    ''' </summary>
    Private Function Check_Save() As Boolean
        If Check_Start_Input_Condition() = False Then
            Return False
        End If

        If DGV.Rows.Count = 0 Then
            MsgBox("您还没有录入商品，不能保存！")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Returns whatever Save_dj(True) returns, so the True flag is the only difference from the
    ''' save button's Save_dj(False) call.
    ''' </summary>
    Public Function Djsh(ByVal djbh As String) As String
        Return Save_dj(True)
    End Function

End Class
