' Handles the retail form's toolbar buttons and their matching menu items, most of which open a
' dialog and then put the focus back on txtbhtm so entry can go on. Modal dialogs (ShowDialog)
' block until closed; the search, settings and report windows open with Show and don't block.
' Chg_SL edits the current grid row's quantity, checks stock, recalculates the amount and re-runs
' activity checks through the form's JE_Row_Chg, Clear_Hdmc_Samp_Row and Check_HD helpers.
' Changing cmbck reloads each row's stock, and prices too when LOA_Int_FDJG_Use is 1.
Option Compare Text

Imports System.Data.SqlClient
Imports System.Convert
Imports Newtonsoft.Json
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyDJ
Imports WindowsApplication1.MyDevice
Imports WindowsApplication1.MyHD
Imports WindowsApplication1.MyYgxx

Partial Public Class frmqt
    Inherits System.Windows.Forms.Form


#Region "菜单栏"

    ''' <summary>
    ''' ShowDialog blocks, so the focus call below runs only after the lock form closes.
    ''' </summary>
    Private Sub btnlock_screen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLock_Screen.Click, MnuLock_Screen.Click
        Dim Lock_frm As New frmqt_LockScreen        '锁定屏幕
        Lock_frm.ShowDialog()
        txtbhtm.Focus()

    End Sub


    ''' <summary>
    ''' A freshly built form can't be Nothing, so the check only skips showing it when the form is
    ''' already disposed after construction.
    ''' </summary>
    Private Sub btncj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCj.Click, MnuCj.Click       '菜单：冲减
        Dim Crj_Frm As New frmqt_crj(YwDj_Type.Cj, True)
        If (Crj_Frm Is Nothing OrElse Crj_Frm.IsDisposed) Then

        Else
            Crj_Frm.ShowDialog()
            txtbhtm.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the Cj handler, but the form is built with YwDj_Type.Rj.
    ''' </summary>
    Private Sub btnrj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRj.Click, MnuRj.Click       '菜单：入境
        Dim Crj_Frm As New frmqt_crj(YwDj_Type.Rj, True)
        If (Crj_Frm Is Nothing OrElse Crj_Frm.IsDisposed) Then

        Else
            Crj_Frm.ShowDialog()
            txtbhtm.Focus()
        End If
    End Sub

    Private Sub btnother_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnother.Click                   '菜单：其它显示按钮

        ' Pops ContextMenuStrip1 up at the mouse's screen position; that menu holds the extra
        ' items handled below.
        Me.ContextMenuStrip1.Show(MousePosition.X, MousePosition.Y)
        txtbhtm.Focus()

    End Sub
    '菜单栏之其它菜单项部分 
    Private Sub btndoc_find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndoc_find.Click, MnuDoc_Find.Click        '输入单号
        Dim SPPZSearch_Frm As New frmDoc_Find    '单号查询
        ' "多选" sets the find form's multi-select mode, so Select_SP_2 can hold several codes.
        SPPZSearch_Frm.Set_Window_Work_State("多选")
        Dim ReadSPDocUseForm_result As DialogResult = SPPZSearch_Frm.ShowDialog()
        If ReadSPDocUseForm_result = DialogResult.OK Then
            Dim ikk As Integer
            ' Each selected code is written into txtbhtm and passed through Bhtm_Keydown("=") in
            ' turn, as if typed; empty entries are skipped. Two selected codes mean two passes.
            For ikk = 0 To SPPZSearch_Frm.Select_SP_2.GetUpperBound(0)
                txtbhtm.Text = SPPZSearch_Frm.Select_SP_2(ikk)
                If txtbhtm.Text <> "" Then Bhtm_Keydown("=")
            Next
        End If
        ' A form shown with ShowDialog isn't disposed when it closes, so it is disposed here.
        SPPZSearch_Frm.Dispose()
        txtbhtm.Focus()
    End Sub

    Private Sub btnchgSL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchgSL.Click, MnuChgSL.Click         '改变数量
        Chg_SL()
        txtbhtm.Focus()
    End Sub

    '改变数量
    Private Function Chg_SL() As Boolean
        ' Returns True only once the new quantity is applied; every failure, including a CDec
        ' error on non-numeric input, shows a message and returns False, and Finally always
        ' refocuses txtbhtm.
        Try

            If DGV.Rows.Count = 0 Then
                MessageBox.Show("没有商品可以修改！")
                Return False
            End If
            If DGV.CurrentRow Is Nothing Then DGV.Rows(DGV.Rows.Count - 1).Selected = True

            Dim frm As New frmqt_chg_sl
            ' The dialog opens filled with the row's current quantity.
            frm.txtsl.Text = DGV.CurrentRow.Cells("数量").Value.ToString
            If frm.ShowDialog <> Windows.Forms.DialogResult.OK Then Return False
            Dim cur_sl As Decimal = CDec(frm.txtsl.Text)
            '数量增加的检查库存
            Dim sp_bh As String = DGV.CurrentRow.Cells("商品编号").Value
            Dim bz_yslx As String = DGV.CurrentRow.Cells("颜色").Value
            Dim bz_size As String = DGV.CurrentRow.Cells("尺码").Value
            Dim old_sl As Decimal = DGV.CurrentRow.Cells("数量").Value
            Dim je As Decimal = DGV.CurrentRow.Cells("金额").Value
            '退货不检查库存
            If Not TH_Flag Then
                ' The stock check gets the net change negated: new minus old plus what
                ' Get_Sp_Dgv_hjSL returns for the same code, colour and size, checked in warehouse
                ' cmbck.Text. With old 2, new 5 and 3 from Get_Sp_Dgv_hjSL, it passes −6. When
                ' TH_Flag is set the check is skipped.
                If Not SP.SPKC_Check_FKC(New String() {sp_bh}, New String() {bz_yslx}, New String() {bz_size}, New Decimal() {(cur_sl - old_sl + Get_Sp_Dgv_hjSL(sp_bh, bz_yslx, bz_size)) * -1}, cmbck.Text) Then
                    Return False
                End If
            End If


            ' The log entry is written before the cell changes, so it records both the old
            ' quantity (formatted with LOA_Str_dj_xsd) and the new one.
            Sysrec_Add(Now, OC_Curr_Gh, "前台零售-更改数量-商品编号:" & DGV.CurrentRow.Cells("商品编号").Value.ToString & ",原数量:" & old_sl.ToString(LOA_Str_dj_xsd) & ",新数量:" & cur_sl.ToString)
            DGV.CurrentRow.Cells("数量").Value = cur_sl
            ' Amount is unit price × quantity × discount passed through je_to_zero, e.g. 10 × 3 ×
            ' 0.9 = 27 before rounding.
            DGV.CurrentRow.Cells("金额").Value = (Mdl_金额_收款单_付款单.je_to_zero(DGV.CurrentRow.Cells("单价").Value * DGV.CurrentRow.Cells("数量").Value * DGV.CurrentRow.Cells("折扣").Value))
            ' The index is saved so Pd_Disp reads the same row after JE_Row_Chg has run.
            Dim Drow_index As Integer = DGV.CurrentRow.Index
            ' JE_Row_Chg gets the old quantity and old amount read before the edit, so it can work
            ' from the difference.
            JE_Row_Chg(3, DGV.CurrentRow, old_sl, je)
            Pd_Disp("商品", DGV.Rows(Drow_index).Cells("商品名称").Value.ToString, DGV.Rows(Drow_index).Cells("单价").Value, txthjje.Text, 0)
            '改变数量后 如果之前存在已执行的活动 则取消原活动
            If DGV.CurrentRow.Cells("活动名称").Value.ToString <> "" Then
                Dim temp() As String = {DGV.CurrentRow.Cells("活动名称").Value.ToString}
                Clear_Hdmc_Samp_Row(temp)
            End If
            Check_HD(Me, "")
            JE_Row_Chg(5)
            txtbhtm.Focus()
            Return True
        Catch ex As Exception
            MessageBox.Show("更改数量失败！" & vbNewLine & ex.Message)
            Return False
        Finally
            txtbhtm.Focus()
        End Try
    End Function

    Private Sub btncomputer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnComputer.Click, MnuComputer.Click         '调用计算器
        ' Shell starts calc.exe minimized with focus and returns without waiting for it.
        Call Shell("calc.exe", vbMinimizedFocus)
    End Sub
    Private Sub BtnChg_Gh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnChg_Gh.Click, MnuChg_GH.Click
        Chg_Yg(True)
    End Sub

    Private Sub BtnCrjjr_Find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCrjjr_Find.Click, MnuCrjjr_Find.Click
        Dim frm As New frmqt_crj_find
        frm.Show()
    End Sub
    Private Sub BtnLsjr_FInd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLsjr_Find.Click, MnuLsjr_Find.Click
        Dim QtDj_Find_frm As New frmqt_find
        If (QtDj_Find_frm Is Nothing OrElse QtDj_Find_frm.IsDisposed) Then
            Return
        End If
        QtDj_Find_frm.Show()
    End Sub

    Private Sub BtnSet_Table_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet_Table.Click, MnuSet_Table.Click
        Dim frm As frmDgvMenu
        ' The column menu gets this form, the grid, the column names and their display flags, and
        ' opens at the mouse position.
        frm = New frmDgvMenu(Me, DGV, "", DGVCOL_name, Get_DGVCOL_DispFlag)
        frm.Left = MousePosition.X
        frm.Top = MousePosition.Y
        frm.ShowDialog()
        frm.Dispose()
        txtbhtm.Focus()
    End Sub
    Private Sub BtnSet_Wjsb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet_Wjsb.Click, MnuSet_Wjsb.Click
        '文件设备
        Dim frm As New frmset
        If frm Is Nothing OrElse frm.IsDisposed Then Return
        frm.Show()
        ' Set_CurFrm runs after Show and picks the page that opens first in frmset; the handler
        ' below opens the same form on btnls.
        frm.Set_CurFrm(frm.btnwjsb)
    End Sub

    Private Sub BtnSet_Para_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet_Para.Click, MnuSet_Para.Click
        '零售设置
        Dim frm As New frmset
        If frm Is Nothing OrElse frm.IsDisposed Then Return
        frm.Show()
        frm.Set_CurFrm(frm.btnls)
    End Sub


#End Region
    Private Sub BtnAddHy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnAddHy.Click, MnuAddHy.Click
        hy.OPEN_window_HY_Add()
    End Sub

    Private Sub btnopencash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenCash.Click, MnuOpenCash.Click
        ' When LOC_Int_QTLS_kx_pass is 0, a name/password prompt appears only if OC_Check_Ygqx
        ' denies "开钱箱" to the current user; otherwise the prompt always appears. Cancelling leaves
        ' the drawer closed and writes no log.
        If LOC_Int_QTLS_kx_pass = 0 Then        '没有密码直接打开
            If OC_Check_Ygqx("开钱箱", False, "") = False Then
                '检查有无权限开钱箱   
                Dim entercountfrm As New frmenter("开钱箱")
                '没有员工权限 则输入员工姓名密码
                If entercountfrm.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    txtbhtm.Focus()
                    Exit Sub
                End If
            End If
        Else
            Dim entercountfrm As New frmenter("开钱箱")
            '没有员工权限 则输入员工姓名密码
            If entercountfrm.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                txtbhtm.Focus()
                Exit Sub
            End If
        End If
        ' The log entry is written before OPEN_CASH opens the drawer.
        Sysrec_Add(Now, OC_Curr_Gh, "前台零售-非销售时开钱箱")
        OPEN_CASH("", "")
        txtbhtm.Focus()
    End Sub
    Private Sub cmbck_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbck.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtbhtm.Focus()
        End If
    End Sub

    ''' <summary>
    ''' An empty grid does nothing. Stock is re-read per row from the newly selected warehouse, but
    ''' prices are looked up by OC_Curr_StoreName, not by cmbck.
    ''' </summary>
    Private Sub cmbck_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbck.SelectedIndexChanged
        '仓库改变 重新读取本仓库的库存数
        If DGV.Rows.Count > 0 Then
            Dim SPDW As New Class_SP
            For ijk As Integer = 0 To DGV.Rows.Count - 1
                DGV.Rows(ijk).Cells("当前仓库库存").Value = SPDW.Get_SP_KCSL(DGV.Rows(ijk).Cells("商品编号").Value.ToString, DGV.Rows(ijk).Cells("颜色").Value.ToString, DGV.Rows(ijk).Cells("尺码").Value.ToString, cmbck.Text)
                '改变仓库后 如果有变价 须改变商品价格
                If LOA_Int_FDJG_Use = 1 Then
                    Dim new_lsj As Decimal = 0
                    Dim new_lszk As Decimal = 0
                    Dim new_vipprice As Decimal = 0
                    Dim sel_sp_hjh As String = ""
                    SPDW.SP_Read_LsjAndLszk(DGV.Rows(ijk).Cells("商品编号").Value, OC_Curr_StoreName, new_lsj, new_lszk, sel_sp_hjh, new_vipprice)
                    DGV.Rows(ijk).Cells("零售价").Value = new_lsj
                    DGV.Rows(ijk).Cells("零售折扣").Value = new_lszk
                    DGV.Rows(ijk).Cells("货架号").Value = sel_sp_hjh                    '修改货架号
                    DGV.Rows(ijk).Cells("会员价").Value = new_vipprice
                End If
            Next
            ' Totals are recomputed once, after every row has its new price.
            If LOA_Int_FDJG_Use = 1 Then
                JE_Row_Chg(5)
            End If
        Else

        End If


    End Sub

    Private Sub cmbywy_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbywy.KeyDown
        ' Enter in the combo box sends the cursor back to txtbhtm.
        If e.KeyCode = Keys.Enter Then
            txtbhtm.Focus()
        End If
    End Sub

    Private Sub cmbdjbz_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbdjbz.KeyDown
        ' Same Enter handling as the other combo boxes.
        If e.KeyCode = Keys.Enter Then
            txtbhtm.Focus()
        End If
    End Sub

    Private Sub BtnJbbb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnJbbb.Click, MnuJbbb.Click      '导出基本报表
        Dim Jbbb_Frm As New frmreport_jbbb(True)
        If (Jbbb_Frm Is Nothing OrElse Jbbb_Frm.IsDisposed) Then

        Else
            ' The report form is shown without blocking, so the sale screen stays usable.
            Jbbb_Frm.Show()
        End If
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click, MnuExit.Click
        Me.Close()
    End Sub
    Private Sub BtnSelectHD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelectHD.Click, MnuSelectHd.Click
        ' The activity dialog opens only if Check_Input_conditon allows it.
        If Check_Input_conditon() = False Then Exit Sub
        Dim select_hd_Frm As New frmqt_hd
        select_hd_Frm.ShowDialog()
        txtbhtm.Focus()

    End Sub

    Private Sub lbhy_info_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbhy_info.Click
        '查看会员信息
        If lbhykh.Text = "" Then Exit Sub
        ' Opens the member view only when lbhykh holds a card number.
        hy.OPEN_window_HY_LOOK(lbhykh.Text)

    End Sub
End Class
