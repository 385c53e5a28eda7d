' Saves the document on this form (header fields plus the DGV grid of item lines) as one database
' transaction on CNmain. The same transaction also writes stock changes, stock ledger rows, a
' receipt record, the customer balance change and an operation-history entry. Saves start either
' from BtnSave_Click, which asks the user which document type to save as, or from Djsh, which
' always saves as YwDj_Type.Pf_zsd. Both routes go through Save_dj, which validates through
' Check_Save and Check_Start_Input_Condition before opening the transaction. Shared form state
' drives every branch: TH_Flag flips signs for returns, Cur_Dj_Type decides whether stock is
' touched, and Sou_djbh/Sou_Dj_Type identify the document being replaced. Any failed step jumps to
' the Rollbac label, which undoes everything and returns an empty string.
Option Compare Text

Imports System.Data.OleDb
Imports WindowsApplication1.MyDJBH.Mdl_单据编号
Imports WindowsApplication1.MyDJ.Mdl_金额_收款单_付款单
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.Mdl_全局变量
Imports WindowsApplication1.MyTempSave.Mdl_临时文件

Partial Public Class frmpf
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When the warehouse changes, each grid row's stock column is re-read for that warehouse by
    ''' item number, colour and size, and the temporary save keyed by TempSave_Djbh_Rq is told the
    ''' new warehouse. With an empty grid nothing happens, not even the temp-save update.
    ''' </summary>
    Private Sub cmbck_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbck.SelectedIndexChanged
        Dim Temp_SP As Class_SP
        Dim i As Integer


        If DGV.Rows.Count > 0 Then
            Temp_SP = New Class_SP
            For i = 0 To DGV.Rows.Count - 1
                DGV.Rows(i).Cells("当前仓库库存").Value = Temp_SP.Get_SP_KCSL(DGV.Rows(i).Cells("商品编号").Value.ToString, DGV.Rows(i).Cells("颜色").Value.ToString, DGV.Rows(i).Cells("尺码").Value.ToString, cmbck.Text)
            Next


            MyTempSave.Mdl_临时文件.Chg_CK(TempSave_Djbh_Rq, cmbck.Text)

        Else


        End If


    End Sub


    ''' <summary>
    ''' Disabling the button first keeps a second click from starting a parallel save while dialogs
    ''' are open. The Finally block re-enables it even when Save_dj throws.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim d_CG As String

        Try
            If BtnSave.Enabled = False Then Exit Sub


            BtnSave.Enabled = False

            ' Save_dj returns the saved document number, or "" when validation fails, the user
            ' cancels or the transaction rolls back; the form is cleared only on a non-empty
            ' result.
            d_CG = Save_dj(False)

            BtnSave.Enabled = True


            If d_CG <> "" Then

                Clear_val(False)
            End If

        Catch ex As Exception
            MsgBox("单据保存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            BtnSave.Enabled = True
        End Try
    End Sub


    ''' <summary>
    ''' Validation runs in a fixed order: customer exists, customer not stopped, warehouse chosen.
    ''' Each failure shows a message, moves focus to the offending control and returns False.
    ''' </summary>
    Private Function Check_Start_Input_Condition()

        '----判断客户是否已经输入----'

        If Uc_kh1.Check_kh_Exist = False Then
            MessageBox.Show("请先选择客户！")
            Uc_kh1.cmbkh.Focus()
            Return False
        End If


        '----判断客户是否已停用----'
        If KH.Check_Stop_Khbh_FLag(Uc_kh1.GetBh) Then
            ' A stopped customer is rejected even though it exists, so the stopped check must come
            ' after the existence check.
            MessageBox.Show("客户已被停用,不可以操作!")

            Uc_kh1.cmbkh.Focus()
            Return False

        End If


        '----判断仓库是否已经输入----'
        If cmbck.Text = "" Then
            MsgBox(("请先选择仓库！"))
            cmbck.Focus()
            Return False

        End If


        Return True

    End Function


    ''' <summary>
    ''' Adds the rule that at least one item line must exist; Save_dj calls this before anything
    ''' else.
    ''' </summary>
    Private Function Check_Save() As Boolean
        '---开始输入条件是否满足---'
        If Check_Start_Input_Condition() = False Then Return False


        '----判断有没有录入商品----'

        If DGV.Rows.Count = 0 Then
            MsgBox("您还没有录入商品，不能保存！")
            Return False

        End If


        Return True
    End Function



    ''' <summary>
    ''' Saves with Djsh_Flag True, which skips the save-type dialog, forces type Pf_zsd and, after
    ''' commit, deletes the source document named by Sou_djbh. The djbh argument is not read; the
    ''' source comes from the form's Sou_djbh.
    ''' </summary>
    Public Function Djsh(ByVal djbh As String) As String

        Return Save_dj(True)

    End Function


    ''' <summary>
    ''' 保存单据
    ''' </summary>
    ''' <param name="Djsh_Flag">"审核历史标识"</param>
    ''' <returns>"成功返回单据号,失败返回空"</returns>
    ''' <remarks></remarks>
    Private Function Save_dj(ByVal Djsh_Flag As Boolean) As String
        Dim ZB_DjStruct As _DJStruct_Pfd_ZB
        Dim MX_DjStruct As _DJStruct_Pfd_MX
        Dim DGV_ROW As DataGridViewRow
        Dim Temp_SP As Class_SP
        Dim Check_SP As Class_SP
        Dim DR As OleDbDataReader
        Dim ErrInfor As String
        Dim ZB_Djstruct_Skd As _DJStruct_Skd_ZB
        Dim Mx_DjStruct_Skd As _DJStruct_Skd_mx
        Dim Skqx_date1 As Date

        Dim f2 As Frmdjsavetype_select
        Dim i As Integer
        Dim j As Integer
        Dim Zcd_Dj_Type As String
        ' Set only after CNmain.Commit so the exception handler can tell a committed save (keep
        ' the number) from an uncommitted one (roll back).
        Dim Committed As Boolean = False


        If Check_Save() = False Then

            Save_dj = ""

            Exit Function


        End If

        ' Both period checks run before the transaction opens; END_QCJZ(False) and
        ' Check_JZ_Date(DTPrq.Value) must both pass or nothing is written.
        If Not MyProg.Mdl_公共子程序.END_QCJZ(False) Then


            Save_dj = ""


            Exit Function
        End If


        If Not MyProg.Mdl_公共子程序.Check_JZ_Date(DTPrq.Value) Then

            Save_dj = ""
            Exit Function

        End If
        Zcd_Dj_Type = ""


        If Djsh_Flag = False Then

            ' The dialog's result chooses the type to save as: Yes gives Pf_zsd, No gives Pf_ydd,
            ' and Cancel, Retry or anything else aborts with "".
            f2 = New Frmdjsavetype_select(YwDj_Type.Pf_zsd)
            If f2 Is Nothing OrElse f2.IsDisposed Then
                Save_dj = ""
                Exit Function

            End If

            i = f2.ShowDialog()
            f2.Dispose()


            Select Case i
                Case MsgBoxResult.Cancel
                    Save_dj = ""
                    Exit Function

                Case MsgBoxResult.No
                    Zcd_Dj_Type = YwDj_Type.Pf_ydd

                Case MsgBoxResult.Yes

                    Zcd_Dj_Type = YwDj_Type.Pf_zsd

                Case MsgBoxResult.Retry
                    Save_dj = ""
                    Exit Function

                Case Else
                    Save_dj = ""
                    Exit Function

            End Select

        Else
            Zcd_Dj_Type = YwDj_Type.Pf_zsd


        End If

        ' Stock sufficiency is checked only when saving as Pf_zsd and the form type is not
        ' pf_cjtzd, the same condition under which stock is later changed. For a sale the
        ' quantities are negated, e.g. 5 becomes -5 as the change to test; a return keeps them
        ' positive.
        If Zcd_Dj_Type = YwDj_Type.Pf_zsd And Me.Cur_Dj_Type <> YwDj_Type.pf_cjtzd Then
            ReDim Check_Kcsl_SPBH(DGV.Rows.Count - 1)
            ReDim Check_Kcsl_Ys(DGV.Rows.Count - 1)
            ReDim Check_Kcsl_Cm(DGV.Rows.Count - 1)
            ReDim Check_Kcsl_SL(DGV.Rows.Count - 1)

            For j = 0 To DGV.Rows.Count - 1
                Check_Kcsl_SPBH(j) = DGV.Rows(j).Cells("商品编号").Value
                Check_Kcsl_Ys(j) = DGV.Rows(j).Cells("颜色").Value
                Check_Kcsl_Cm(j) = DGV.Rows(j).Cells("尺码").Value
                Check_Kcsl_SL(j) = DGV.Rows(j).Cells("数量").Value

                If TH_Flag = False Then
                    Check_Kcsl_SL(j) = Check_Kcsl_SL(j) * -1
                End If
            Next

            Check_SP = New Class_SP
            If Check_SP.SPKC_Check_FKC(Check_Kcsl_SPBH, Check_Kcsl_Ys, Check_Kcsl_Cm, Check_Kcsl_SL, cmbck.Text) = False Then
                Save_dj = ""
                Exit Function
            End If

        End If
        Me.Cursor = Cursors.WaitCursor


        Temp_SP = New Class_SP
        DR = Nothing
        ' From here on every failure must reach Rollbac or the Catch block so the transaction is
        ' never left open.
        CNmain.BeginTransaction()

        Try

            ZB_DjStruct = Nothing

            ' When editing an existing document, saving as Pf_zsd still takes a new number. Saving
            ' again as the other type first deletes the old document inside this transaction and
            ' then reuses its number.
            If Sou_djbh <> "" Then
                Me.Txtdjbh.Text = Me.Sou_djbh


                If Zcd_Dj_Type = YwDj_Type.Pf_zsd Then
                    Txtdjbh.Text = MyDJBH.Mdl_单据编号.GetORSet_New_Djbh(Zcd_Dj_Type, True, True)

                Else
                    If Del_YWDJ(Sou_Dj_Type, New String() {Me.Txtdjbh.Text}, True, False) = False Then
                        GoTo Rollbac
                    End If

                End If
            Else

                Txtdjbh.Text = MyDJBH.Mdl_单据编号.GetORSet_New_Djbh(Zcd_Dj_Type, True, True)

            End If

            ' Only Pf_zsd documents consume a customer serial and a daily serial; other types
            ' store zero formatted with OC_format_Lsh.
            If Zcd_Dj_Type = YwDj_Type.Pf_zsd Then
                Txtkhlsh.Text = KH.SetAndRet_New_KhLsh(Uc_kh1.GetBh())
                txtdrlsh.Text = KH.SetAndRet_New_pfdrLsh(DTPrq.Value)


            Else

                Txtkhlsh.Text = 0.ToString(OC_format_Lsh)
                txtdrlsh.Text = 0.ToString(OC_format_Lsh)
            End If

            ' An empty number means none could be obtained, so the save is abandoned.
            If Txtdjbh.Text = "" Then GoTo Rollbac
            ZB_DjStruct.djbh = Txtdjbh.Text


            ZB_DjStruct.ck = cmbck.Text
            ZB_DjStruct.djbz = cmbdjbz.Text

            ZB_DjStruct.drlsh = txtdrlsh.Text
            ZB_DjStruct.gh = Mdl_全局变量.OC_Curr_Gh

            ZB_DjStruct.hjcbje = 0
            ZB_DjStruct.hjfdje = 0
            ZB_DjStruct.hjmlje = 0
            ZB_DjStruct.hjmll = 0
            ZB_DjStruct.hjje = 0
            If IsNumeric(txthjje.Text) Then ZB_DjStruct.hjje = txthjje.Text


            ZB_DjStruct.hjql = 0
            If IsNumeric(txtqlje.Text) Then ZB_DjStruct.hjql = txtqlje.Text


            ZB_DjStruct.hjsl = 0
            If IsNumeric(txthjsl.Text) Then ZB_DjStruct.hjsl = txthjsl.Text


            ZB_DjStruct.hjysje = 0
            If IsNumeric(txtysje.Text) Then ZB_DjStruct.hjysje = txtysje.Text


            ZB_DjStruct.hjyszk = 0
            If IsNumeric(txtyszk.Text) Then ZB_DjStruct.hjyszk = txtyszk.Text


            ZB_DjStruct.StoreName = Mdl_全局变量.OC_Curr_StoreName

            ZB_DjStruct.jsfs = cmbjsfs.Text

            ZB_DjStruct.khbh = Uc_kh1.GetBh()


            ZB_DjStruct.khlsh = Txtkhlsh.Text


            ' The stored date takes the day from the date picker and the time from the clock at
            ' save time. The payment deadline below is pushed to 23:59:59 of its chosen day.
            ZB_DjStruct.rq = CDate(DTPrq.Value.ToString(OC_format_Date) & " " & Now.ToString(OC_format_Time))


            Skqx_date1 = DTPskqx.Value
            ZB_DjStruct.skqx_date = CDate(Skqx_date1.ToString(OC_format_Date) & " " & "23:59:59")

            ZB_DjStruct.th = IIf(TH_Flag, "退货", "销售")


            ZB_DjStruct.ywy = cmbywy.Text
            ZB_DjStruct.zf = IIf(ZF_Flag, "作废", "有效")
            ZB_DjStruct.JgType = cmbJgType.Text
            ZB_DjStruct.Jqbh = OC_Curr_jqbh
            ZB_DjStruct.Dj_Type = Me.Cur_Dj_Type

            ' Each grid row becomes one detail record. Totals hjje, hjsl, hjysje, hjql and hjyszk
            ' come from the form's textboxes, while hjfdje and hjcbje are summed here.
            For i = 0 To DGV.Rows.Count - 1
                MX_DjStruct = Nothing

                MX_DjStruct.djbh = ZB_DjStruct.djbh
                DGV_ROW = DGV.Rows(i)
                MX_DjStruct.spbh = DGV_ROW.Cells("商品编号").Value

                MX_DjStruct.Ys = DGV_ROW.Cells("颜色").Value
                MX_DjStruct.Cm = DGV_ROW.Cells("尺码").Value
                MX_DjStruct.sl = DGV_ROW.Cells("数量").Value
                MX_DjStruct.dj = DGV_ROW.Cells("单价").Value
                MX_DjStruct.zk = DGV_ROW.Cells("折扣").Value

                ' Discounted unit price is price times discount: 100 × 0.8 gives 80. Cost amount
                ' is quantity times the item's stored cost price.
                MX_DjStruct.zkdj = CDec(MX_DjStruct.dj * MX_DjStruct.zk)
                MX_DjStruct.je = CDec(DGV_ROW.Cells("金额").Value)
                MX_DjStruct.bz = DGV_ROW.Cells("备注").Value.ToString

                MX_DjStruct.cbdj = Temp_SP.Get_Sp_Dj(MX_DjStruct.spbh, "成本单价")

                MX_DjStruct.cbje = CDec(MX_DjStruct.sl * MX_DjStruct.cbdj)

                If DGV_ROW.Cells("返点商品").Value = False Then
                    MX_DjStruct.fdl = 0
                    MX_DjStruct.fdje = 0
                Else
                    MX_DjStruct.fdl = DGV_ROW.Cells("返点率").Value

                    ' Rebate applies only to rows flagged as rebate items: amount 200 at rate 0.05
                    ' gives 10, rounded through the LOA_Str_dj_xsd format.
                    MX_DjStruct.fdje = CDec((MX_DjStruct.je * MX_DjStruct.fdl).ToString(LOA_Str_dj_xsd))


                End If

                MX_DjStruct.mlje = MX_DjStruct.je - MX_DjStruct.cbje
                ' Margin rate is margin ÷ amount: amount 200, cost 150 gives margin 50 and rate
                ' 0.25. A zero amount avoids division, giving 0 when the margin is also 0 and 1
                ' otherwise.
                If MX_DjStruct.je = 0 Then
                    If MX_DjStruct.mlje = 0 Then

                        MX_DjStruct.mll = 0

                    Else
                        MX_DjStruct.mll = 1


                    End If

                Else
                    MX_DjStruct.mll = MX_DjStruct.mlje / MX_DjStruct.je
                End If

                ' Header totals are accumulated before the return sign flip, so they stay positive
                ' here and are flipped once after the loop.
                ZB_DjStruct.hjfdje = ZB_DjStruct.hjfdje + MX_DjStruct.fdje

                ZB_DjStruct.hjcbje = ZB_DjStruct.hjcbje + MX_DjStruct.cbje

                ' For a return every quantity and money field of the detail is negated, e.g. sl 3
                ' becomes -3, so stored detail rows carry the document's direction.
                If TH_Flag Then


                    MX_DjStruct.sl = MX_DjStruct.sl * -1
                    MX_DjStruct.je = MX_DjStruct.je * -1
                    MX_DjStruct.cbje = MX_DjStruct.cbje * -1
                    MX_DjStruct.fdje = MX_DjStruct.fdje * -1
                    MX_DjStruct.mlje = MX_DjStruct.mlje * -1
                    MX_DjStruct.mll = MX_DjStruct.mll * -1

                End If

                ' The detail row is written before any stock change for it; a failure aborts the
                ' whole document.
                If PFD_ADD_MXB(MX_DjStruct, Zcd_Dj_Type, ZB_DjStruct.Dj_Type) = False Then

                    GoTo Rollbac


                End If

                If Zcd_Dj_Type = YwDj_Type.Pf_zsd Then


                    If Me.Cur_Dj_Type <> YwDj_Type.pf_cjtzd Then

                        ' Stock changes by -sl: a sale of 3 removes 3, while a return (sl already
                        ' -3) adds 3 back.
                        If Temp_SP.SPKC_Add(MX_DjStruct.spbh, MX_DjStruct.Ys, MX_DjStruct.Cm, ZB_DjStruct.ck, -1 * MX_DjStruct.sl) = False Then GoTo Rollbac

                    End If


                    With Temp_SP.Kcdtb
                        .djbh = ZB_DjStruct.djbh
                        .dwbh = ZB_DjStruct.khbh
                        .dwmc = Uc_kh1.Getmc

                        .rq = CDate(DTPrq.Value.ToString(OC_format_DateTime))
                        .ywlx = Cur_Dj_Type
                        .ck = ZB_DjStruct.ck
                        .spbh = MX_DjStruct.spbh

                        .Ys = MX_DjStruct.Ys
                        .Cm = MX_DjStruct.Cm
                        ' The ledger row records quantity and cost with the stock-change sign, but
                        ' as 0 for pf_cjtzd, which moves no stock. Amount and rebate are always
                        ' negated.
                        .sl = IIf(Me.Cur_Dj_Type <> YwDj_Type.pf_cjtzd, -1 * MX_DjStruct.sl, 0)

                        .dj = MX_DjStruct.zkdj
                        .je = -1 * MX_DjStruct.je
                        .cbdj = MX_DjStruct.cbdj
                        .cbje = CDec(IIf(Me.Cur_Dj_Type <> YwDj_Type.pf_cjtzd, -1 * MX_DjStruct.cbje, 0))

                        .gh = ZB_DjStruct.gh
                        .ywy = ZB_DjStruct.ywy
                        .fdl = MX_DjStruct.fdl

                        .fdje = -1 * MX_DjStruct.fdje

                        .StoreName = txtStoreName.Text

                        .Jqbh = OC_Curr_jqbh

                    End With


                    If Temp_SP.kcdtb_add(Temp_SP.Kcdtb) = False Then GoTo Rollbac

                    ' Last-sale date is updated only for sales. Total sold quantity gets the
                    ' signed sl, so returns reduce it.
                    If Me.Cur_Dj_Type <> YwDj_Type.pf_cjtzd Then
                        '--最后交易日期和最后销售日期

                        If TH_Flag = False Then
                            If Temp_SP.SP_Chg_ZhsaleSj(MX_DjStruct.spbh, DTPrq.Value) = False Then GoTo Rollbac


                        End If

                        If Temp_SP.SP_Chg_TotalSaleSL(MX_DjStruct.spbh, MX_DjStruct.sl) = False Then GoTo Rollbac

                    End If

                End If


            Next

            '----字表数据的汇总----'
            ZB_DjStruct.hjmlje = ZB_DjStruct.hjje - ZB_DjStruct.hjcbje
            ' Header margin is the textbox total amount minus the summed cost, then signs are
            ' flipped for returns exactly like the details.
            ZB_DjStruct.hjmll = Cmp_Mll(ZB_DjStruct.hjje, ZB_DjStruct.hjmlje)
            If TH_Flag Then


                ZB_DjStruct.hjsl = ZB_DjStruct.hjsl * -1
                ZB_DjStruct.hjje = ZB_DjStruct.hjje * -1
                ZB_DjStruct.hjysje = ZB_DjStruct.hjysje * -1
                ZB_DjStruct.hjql = ZB_DjStruct.hjql * -1
                ZB_DjStruct.hjyszk = ZB_DjStruct.hjyszk * -1

                ZB_DjStruct.hjcbje = ZB_DjStruct.hjcbje * -1
                ZB_DjStruct.hjfdje = ZB_DjStruct.hjfdje * -1
                ZB_DjStruct.hjmlje = ZB_DjStruct.hjmlje * -1
                ZB_DjStruct.hjmll = ZB_DjStruct.hjmll * -1

            End If

            ' The header is written after all details so a detail failure never leaves a header
            ' without lines.
            If PFD_ADD_ZB(ZB_DjStruct, Zcd_Dj_Type) = False Then GoTo Rollbac
            If Zcd_Dj_Type = YwDj_Type.Pf_zsd Then

                If Me.Cur_Dj_Type <> YwDj_Type.pf_cjtzd Then
                    If Pfdj_Add() = False Then GoTo Rollbac

                End If

                ' For Pf_zsd a receipt is also written for the amount paid (hjysje) and the
                ' written-off amount (hjql) against this document. Its note is prefixed only when
                ' either is non-zero.
                ErrInfor = ""
                ZB_Djstruct_Skd = Nothing
                ZB_Djstruct_Skd.djbh = ""

                ZB_Djstruct_Skd.Bz = IIf(ZB_DjStruct.hjysje <> 0 Or ZB_DjStruct.hjql <> 0, "单据保存时收款_", "") & ZB_DjStruct.djbz

                ZB_Djstruct_Skd.DjType = Me.Cur_Dj_Type

                ZB_Djstruct_Skd.DjType_djbh = Me.Txtdjbh.Text
                ZB_Djstruct_Skd.DwType = YwDj_DwType.Kh


                ZB_Djstruct_Skd.DwType_Dwbh = Uc_kh1.GetBh
                ZB_Djstruct_Skd.Skje = ZB_DjStruct.hjysje
                ZB_Djstruct_Skd.Qlje = ZB_DjStruct.hjql
                ZB_Djstruct_Skd.Dec_YSkje = 0

                ZB_Djstruct_Skd.StoreName = ZB_DjStruct.StoreName

                ZB_Djstruct_Skd.Jsr = ZB_DjStruct.gh
                ZB_Djstruct_Skd.Jsfs = ZB_DjStruct.jsfs
                ZB_Djstruct_Skd.DjJe = ZB_DjStruct.hjje
                ZB_Djstruct_Skd.Rq = DTPrq.Value
                ZB_Djstruct_Skd.Jqbh = Mdl_全局变量.OC_Curr_jqbh

                Mx_DjStruct_Skd.djbh = ""
                Mx_DjStruct_Skd.Xh = 1
                Mx_DjStruct_Skd.Rq = ZB_Djstruct_Skd.Rq
                Mx_DjStruct_Skd.Skqx = ""
                Mx_DjStruct_Skd.Zje = ZB_Djstruct_Skd.DjJe
                Mx_DjStruct_Skd.Sou_Qkje = ZB_Djstruct_Skd.DjJe
                Mx_DjStruct_Skd.Bcskje = ZB_Djstruct_Skd.Skje

                Mx_DjStruct_Skd.BcQlje = ZB_Djstruct_Skd.Qlje
                ' Remaining owed equals total minus paid minus written off: 1000 − 600 − 50 leaves
                ' 350.
                Mx_DjStruct_Skd.New_Qkje = Mx_DjStruct_Skd.Zje - Mx_DjStruct_Skd.Bcskje - Mx_DjStruct_Skd.BcQlje

                Mx_DjStruct_Skd.Ywlx = Me.Cur_Dj_Type
                Mx_DjStruct_Skd.Ywlx_djbh = ZB_Djstruct_Skd.DjType_djbh

                ErrInfor = Skd_Add(ZB_Djstruct_Skd, New _DJStruct_Skd_mx() {Mx_DjStruct_Skd})

                ' Skd_Add returns an error description that is empty on failure, so an empty
                ' string here triggers a rollback.
                If ErrInfor = "" Then GoTo Rollbac

                ' The customer balance is changed by the document total, the amount received and
                ' the write-off inside the same transaction.
                If KH.Kh_Je_Chg(Uc_kh1.GetBh(), ZB_DjStruct.hjje, ZB_DjStruct.hjysje, 0, ZB_DjStruct.hjql) = False Then GoTo Rollbac

            End If

            ' A normal save adds a "保存单据" history entry; the Djsh route moves the source Pf_ydd
            ' document's history onto the new number instead.
            If Djsh_Flag = False Then
                If Dj_Operation_History_Add(Zcd_Dj_Type, Me.Txtdjbh.Text, "保存单据", "") = False Then GoTo Rollbac

            Else

                If Dj_Operation_History_Chg(YwDj_Type.Pf_ydd, Me.Sou_djbh, YwDj_Type.Pf_zsd, Txtdjbh.Text) = False Then GoTo Rollbac

            End If


            CNmain.Commit()
            Committed = True
            Me.Cursor = Cursors.Default


            If Djsh_Flag = False Then


                ' Replacing a Pf_ydd source with a Pf_zsd document either asks before deleting the
                ' source (setting 0) or deletes it and reports it. This happens after commit, so
                ' the deletion is outside the transaction.
                If Sou_djbh <> "" And Sou_Dj_Type = YwDj_Type.Pf_ydd And Zcd_Dj_Type = YwDj_Type.Pf_zsd Then

                    If LOA_Int_Ydd_SaveAs_Zsd_Del_Ydd = 0 Then
                        Dim ydd_del As MsgBoxResult
                        ydd_del = MsgBox("单据保存成功！" & vbCrLf & vbCrLf & "单据编号:" & ZB_DjStruct.djbh & vbCrLf & vbCrLf & "是否要删除这张待审核单？", vbYesNo)
                        If ydd_del = MsgBoxResult.Yes Then

                            Del_YWDJ(Sou_Dj_Type, New String() {Sou_djbh}, True, False)
                        End If

                    Else
                        Del_YWDJ(Sou_Dj_Type, New String() {Sou_djbh}, True, False)

                        Dim arr1(4) As String

                        arr1(0) = "单据保存成功！" & vbCrLf & vbCrLf & "单据编号:"
                        arr1(1) = ZB_DjStruct.djbh
                        arr1(2) = vbCrLf & vbCrLf & "原待审核单据【"
                        arr1(3) = Sou_djbh
                        arr1(4) = "】已自动删除"

                        MsgBox(Join(arr1, ""))


                    End If


                Else
                    MsgBox("单据保存成功！" & vbCrLf & vbCrLf & "单据编号:" & ZB_DjStruct.djbh)

                End If


                Dim YN As MsgBoxResult
                YN = MsgBox("您现在要打印当前单据吗？", MsgBoxStyle.YesNo)

                If YN = MsgBoxResult.Yes Then
                    ' Printing reads Sou_djbh, so it is pointed at the new number first.
                    Me.Sou_djbh = Me.Txtdjbh.Text
                    Prn_Dj(Zcd_Dj_Type, "", False, "")


                End If


            Else


                ' On the Djsh route the source document is deleted only after commit; an exception
                ' here reaches Catch with Committed True and the number is still returned.
                Del_YWDJ(Me.Sou_Dj_Type, New String() {Me.Sou_djbh}, True, False)


            End If

            Return Txtdjbh.Text


        Catch ex As Exception
            Me.Cursor = Cursors.Default

            ' An exception before Commit rolls back the whole invoice, reports the message and
            ' returns "". After Commit the invoice stays saved and its number is returned.
            If Committed Then
                MsgBox("单据保存成功！" & vbCrLf & vbCrLf & "单据编号:" & Txtdjbh.Text & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
                Return Txtdjbh.Text
            End If
            CNmain.Rollback()
            MsgBox("单据保存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return ""


        Finally


            If Not IsNothing(DR) Then
                DR.Close()

            End If
        End Try


' Reached only by GoTo from inside the Try; the Finally has already run. The label undoes the
' transaction, restores the cursor and signals failure with "".
Rollbac:
        CNmain.Rollback()

        If Not IsNothing(DR) Then
            DR.Close()

        End If
        Me.Cursor = Cursors.Default


        Return ""

    End Function


End Class
