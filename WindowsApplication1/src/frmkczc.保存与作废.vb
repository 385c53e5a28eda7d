' Handles saving, approving, voiding and printing of warehouse transfer documents (转仓单) for the
' frmkczc form. Save_dj checks the two warehouses, the rows and the dates, and asks whether to
' save an official or a pending document. It then writes each grid row inside one CNmain
' transaction. For official documents it also moves stock from the out warehouse to the in
' warehouse and writes two stock ledger entries per row. Djsh reuses Save_dj, and Dj_ZF reverses
' an official document's stock and ledger effects. The methods share Sou_djbh, Sou_Dj_Type,
' Txtdjbh and CNmain's transaction. Option Compare Text makes string comparisons here
' case-insensitive, including the same-warehouse check.
Option Compare Text

Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyDJBH
Imports WindowsApplication1.MyDJ

Partial Public Class frmkczc
    Inherits System.Windows.Forms.Form

#Region "打印单据"
    ''' <summary>
    ''' With _Edit_Flag True the given frx file opens in the FastReport designer. Otherwise the
    ''' transfer template in the startup folder is printed. Without a printer name, frmprndj
    ''' supplies the printer, copy count and preview choice.
    ''' </summary>
    Public Sub Prn_Dj(ByVal Djtype As String, Optional ByVal _PrinterName As String = "", Optional ByVal _Edit_Flag As Boolean = False, Optional ByVal _FrxFilename As String = "")
        Dim Prn_DataSet As New DataSet
        Dim Prn_Dt_gsxx As New System.Data.DataTable '公司信息datatable
        Prn_Dt_gsxx.TableName = "公司信息"
        Prn_DataSet.Tables.Add(Prn_Dt_gsxx)
        Dim Prn_Dt_djhz As New System.Data.DataTable '单据汇总
        Prn_Dt_djhz.TableName = "单据汇总"
        Prn_DataSet.Tables.Add(Prn_Dt_djhz)
        Dim Prn_Dt_mxjl As New System.Data.DataTable '明细记录
        Prn_Dt_mxjl.TableName = "明细记录"
        Prn_DataSet.Tables.Add(Prn_Dt_mxjl)

        Fastreport_Prn.Mdl_prn.Prn_Fill_Gsxx(Prn_Dt_gsxx)
        ' The document number is printed only for an official document or when a source number is
        ' set, so unsaved new documents print a blank number.
        Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(Prn_Dt_djhz, "单据编号", IIf(Djtype = YwDj_Type.Zc_zsd Or Not Sou_djbh = "", Txtdjbh.Text, ""))
        Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(Prn_Dt_djhz, "制单工号", txtgh.Text)
        Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(Prn_Dt_djhz, "门店名称", txtStoreName.Text)
        Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(Prn_Dt_djhz, "机器编号", txtjqbh.Text)
        Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(Prn_Dt_djhz, "是否作废", IIf(Not ZF_Flag, "", "作废"))
        Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(Prn_Dt_djhz, "制单日期", DTPrq.Value.ToString(OC_format_Date))
        Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(Prn_Dt_djhz, "转出仓库", cmbckout.Text)
        Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(Prn_Dt_djhz, "转入仓库", cmbckin.Text)
        Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(Prn_Dt_djhz, "单据备注", cmbdjbz.Text)
        Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(Prn_Dt_djhz, "数量合计", LBhjsl.Text)
        Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(Prn_Dt_djhz, "金额合计", Lbhjje.Text)
        '-----------------------------------------
        Fastreport_Prn.Mdl_prn.Prn_Fill_Dgv_To_DataTable(Prn_Dt_mxjl, DGV)

        ' The Using block disposes the report on every exit, including the Exit Sub lines below.
        Using Report_Prn As New FastReport.Report
        Report_Prn.RegisterData(Prn_DataSet)
        Report_Prn.PrintSettings.ShowDialog = False

        Select Case _Edit_Flag
            Case True
                Report_Prn.Load(_FrxFilename)
                Report_Prn.Design()
            Case Else
                Report_Prn.Load(Application.StartupPath & "\" & LOC_Str_PrnFile_zc)
                Report_Prn.PrintSettings.ShowDialog = False

                Dim _frm_prn As frmprndj
                If _PrinterName = "" Then
                    _frm_prn = New frmprndj(DGV, LOC_Str_PrnFile_zc, YwDj_Type.Zc_zsd)
                    Using _frm_prn
                    ' Cancelling the printer dialog leaves without printing; the nested Using
                    ' disposes the dialog first.
                    If Not _frm_prn.ShowDialog = System.Windows.Forms.DialogResult.OK Then Exit Sub
                    Report_Prn.PrintSettings.Printer = _frm_prn.CmbPrinter.Text
                    Report_Prn.PrintSettings.Copies = _frm_prn.NUDcopierNum.Value
                    ' Choosing preview shows the report modally and returns, so Print is not
                    ' called as well.
                    If _frm_prn.Pre_Flag Then
                        Report_Prn.Show(True)
                        Exit Sub
                    End If
                    End Using
                Else
                    ' A named printer skips the dialog, and the template's own copy count applies.
                    Report_Prn.PrintSettings.Printer = _PrinterName
                End If
                Report_Prn.Print()
        End Select
        End Using
    End Sub
#End Region

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click

        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter moves focus to the next control. After the remark box it goes straight to the product
    ''' code box when that box is visible.
    ''' </summary>
    Private Sub cmbck_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbckout.KeyDown, cmbckin.KeyDown, DTPrq.KeyDown, cmbdjbz.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
            If sender.name = cmbdjbz.Name Then
                If TxtSpbh.Visible = True Then TxtSpbh.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refreshes each row's out-warehouse stock for the newly chosen warehouse and records the
    ''' change in the temp-save entry keyed by TempSave_Djbh_Rq. An empty grid is left untouched.
    ''' </summary>
    Private Sub cmbckout_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbckout.SelectedIndexChanged

        If DGV.Rows.Count > 0 Then
            Dim SP As New Class_SP
            For i = 0 To DGV.Rows.Count - 1
                DGV.Rows(i).Cells("转出仓库库存").Value = SP.Get_SP_KCSL(DGV.Rows(i).Cells("商品编号").Value.ToString, DGV.Rows(i).Cells("颜色").Value.ToString, DGV.Rows(i).Cells("尺码").Value.ToString, Me.cmbckout.Text)
            Next
            MyTempSave.Mdl_临时文件.Chg_CK(TempSave_Djbh_Rq, Me.cmbckout.Text)
        Else
        End If
    End Sub

    ''' <summary>
    ''' Same refresh for the in-warehouse stock column, without updating the temp-save entry.
    ''' </summary>
    Private Sub cmbckin_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbckin.SelectedIndexChanged
        If DGV.Rows.Count > 0 Then
            Dim SP As New Class_SP
            For i = 0 To DGV.Rows.Count - 1
                DGV.Rows(i).Cells("转入仓库库存").Value = SP.Get_SP_KCSL(DGV.Rows(i).Cells("商品编号").Value.ToString, DGV.Rows(i).Cells("颜色").Value.ToString, DGV.Rows(i).Cells("尺码").Value.ToString, Me.cmbckin.Text)
            Next
        Else
        End If
    End Sub

    ''' <summary>
    ''' The button disables itself to block repeated clicks during the save, and Finally re-enables
    ''' it on every path. A nonblank returned number means success, and the form is then reset
    ''' through Clear_val(False).
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Try
            If Not BtnSave.Enabled Then Exit Sub
            BtnSave.Enabled = False
            Dim Str_ret_djbh As String
            Str_ret_djbh = Save_dj(False)
            BtnSave.Enabled = True
            If Not Str_ret_djbh = "" Then

                Clear_val(False)

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            BtnSave.Enabled = True
        End Try
    End Sub


    ''' <summary>
    ''' Has no As clause, so it returns a boxed Boolean. It shows a message and gives False when
    ''' either warehouse box is empty.
    ''' </summary>
    Private Function Check_Start_Input_Condition()
        If cmbckout.Text = "" Or cmbckin.Text = "" Then
            MsgBox("请先选择您要转仓的仓库！")
            Return False
        End If
        Return True
    End Function

#Region "审核单据"
    ''' <summary>
    ''' Saves whatever the form currently holds as an official document. Save_dj with Djsh_Flag True
    ''' skips the type dialog and the save prompts.
    ''' </summary>
    Public Function Djsh(ByVal djbh As String) As String
        Return Save_dj(True)
    End Function
#End Region

#Region "保存单据"
    ''' <summary>
    ''' Returns the saved document number, or "" after any failed check, a cancelled dialog or a
    ''' rollback. The same-warehouse check runs first, so with both boxes empty ("" = "") the user
    ''' sees the same-warehouse message.
    ''' </summary>
    Private Function Save_dj(ByVal Djsh_Flag As Boolean) As String
        If cmbckin.Text = cmbckout.Text Then
            MsgBox("转出与转入的仓库名称不能相同！")
            Return ""
        End If
        If cmbckin.Text = "" Then
            MsgBox("请选择转入仓库！")
            Return ""
        End If
        If cmbckout.Text = "" Then
            MsgBox("请选择转出仓库！")
            Return ""
        End If

        If Me.DGV.Rows.Count = 0 Then
            MsgBox("您还没有录入，不能保存！")
            Return ""
        End If

        If Not END_QCJZ(False) Then
            Return ""
        End If

        If Not Check_JZ_Date(Me.DTPrq.Value) Then
            Return ""
        End If
        Dim djlx As String = ""
        ' Yes in the type dialog saves an official document (Zc_zsd) and No saves a pending one
        ' (Zc_ydd). Any other result, such as closing the dialog, returns before the transaction
        ' starts.
        If Not Djsh_Flag Then
            Dim frm As New Frmdjsavetype_select(YwDj_Type.Zc_zsd)
            If frm Is Nothing OrElse frm.IsDisposed Then
                Return ""
            End If
            Dim ret As Integer = frm.ShowDialog()
            frm.Dispose()
            Select Case ret
                Case System.Windows.Forms.DialogResult.Yes
                    djlx = YwDj_Type.Zc_zsd
                Case System.Windows.Forms.DialogResult.No
                    djlx = YwDj_Type.Zc_ydd
                Case Else
                    Return ""
            End Select

        Else
            djlx = YwDj_Type.Zc_zsd
        End If

        Me.Cursor = Cursors.WaitCursor
        '--------------------------------------
        Dim Obj_kc As New Class_SP
        Dim DR As OleDbDataReader = Nothing
        Dim Committed As Boolean = False

        ' From here until the commit, every failure must roll back, either by jumping to EEE or
        ' through the Catch.
        CNmain.BeginTransaction()

        Try
            ' An existing document saved as official gets a fresh number. Saved as pending, it
            ' keeps its number, and its old rows of Sou_Dj_Type are deleted first so they can be
            ' rewritten. A new document always gets a fresh number.
            If Not Sou_djbh = "" Then
                Txtdjbh.Text = Sou_djbh
                If djlx = YwDj_Type.Zc_zsd Then
                    Txtdjbh.Text = GetORSet_New_Djbh(djlx, True, True)
                Else
                    If Not Del_YWDJ(Sou_Dj_Type, New String() {Txtdjbh.Text}, False, False) Then GoTo EEE
                End If
            Else
                Txtdjbh.Text = GetORSet_New_Djbh(djlx, True, True)
            End If

            If Txtdjbh.Text = "" Then
                GoTo EEE
            End If
            ' Joins the chosen date with the current clock time, so every row and ledger entry of
            ' this save shares one timestamp.
            Dim Rq As Date = CDate(DTPrq.Value.ToString(OC_format_Date) & " " & Now.ToString(OC_format_Time))

            ' One struct is reused for all rows. The header fields are reassigned identically each
            ' pass, and only the detail fields change.
            Dim ZC_DJ As WindowsApplication1.MyDJ.Mdl_金额_收款单_付款单._DJStruct_ZCD
            For i = 0 To Me.DGV.Rows.Count - 1

                ZC_DJ.djbh = Txtdjbh.Text
                ZC_DJ.Djzt = YwDj_Zt.YXDJ
                ZC_DJ.Rq = Rq
                ZC_DJ.Ck_Out = cmbckout.Text
                ZC_DJ.Ck_In = cmbckin.Text
                ZC_DJ.Gh = OC_Curr_Gh
                ZC_DJ.StoreName = OC_Curr_StoreName
                ZC_DJ.Hjsl = LBhjsl.Text
                ZC_DJ.Hjje = Lbhjje.Text
                ZC_DJ.DjBz = cmbdjbz.Text
                ZC_DJ.Jqbh = OC_Curr_jqbh '写入机器编号
                '----------明细----------------
                ZC_DJ.Spbh = DGV.Rows(i).Cells("商品编号").Value.ToString
                ZC_DJ.Ys = DGV.Rows(i).Cells("颜色").Value.ToString
                ZC_DJ.Cm = DGV.Rows(i).Cells("尺码").Value.ToString
                ZC_DJ.sl = DGV.Rows(i).Cells("数量").Value
                ZC_DJ.Cbdj = DGV.Rows(i).Cells("成本单价").Value
                ZC_DJ.je = DGV.Rows(i).Cells("金额").Value
                ZC_DJ.bz = DGV.Rows(i).Cells("备注").Value.ToString
                If Not ZCD_ADD(ZC_DJ, djlx) Then GoTo EEE

                ' Only official documents move stock. Pending documents store their rows without
                ' touching stock or the ledger.
                If djlx = YwDj_Type.Zc_zsd Then

                    ' For a row of quantity 5, SPKC_Add takes 5 from the out warehouse and the
                    ' next call adds 5 to the in warehouse.
                    If Not Obj_kc.SPKC_Add(DGV.Rows(i).Cells("商品编号").Value.ToString, DGV.Rows(i).Cells("颜色").Value.ToString, DGV.Rows(i).Cells("尺码").Value.ToString, _
                                               cmbckout.Text, -1 * CDec(DGV.Rows(i).Cells("数量").Value)) Then
                        GoTo EEE
                    End If

                    If Not Obj_kc.SPKC_Add(DGV.Rows(i).Cells("商品编号").Value.ToString, DGV.Rows(i).Cells("颜色").Value.ToString, DGV.Rows(i).Cells("尺码").Value.ToString, _
                                              cmbckin.Text, DGV.Rows(i).Cells("数量").Value) Then
                        GoTo EEE
                    End If

                    '-------------------- 库存单----------------------
                    With Obj_kc.Kcdtb
                        .djbh = ZC_DJ.djbh
                        .dwbh = "" '如果是供货退货，就要有这个代码
                        .dwmc = ""
                        .rq = CDate(ZC_DJ.Rq.ToString(OC_format_DateTime))
                        .ywlx = YwDj_Type.Zc_zsd
                        .ck = ZC_DJ.Ck_Out
                        .spbh = ZC_DJ.Spbh
                        .Ys = ZC_DJ.Ys
                        .Cm = ZC_DJ.Cm
                        .sl = ZC_DJ.sl * -1 '对于转仓单，这里为负数

                        .dj = ZC_DJ.Cbdj '不管是哪个一方，成本价不变
                        .je = ZC_DJ.je * -1 '对于转仓单，这里为负数

                        '按成本价，不用加权平均，销售的时候显示用的，不允许修改销售单据价格
                        .cbdj = ZC_DJ.Cbdj
                        .cbje = ZC_DJ.je * -1 '对于转仓单，这里为负数

                        .gh = ZC_DJ.Gh
                        .ywy = ""
                        .fdl = 0
                        .fdje = 0
                        .StoreName = ZC_DJ.StoreName
                        .Jqbh = ZC_DJ.Jqbh
                    End With
                    If Not Obj_kc.kcdtb_add(Obj_kc.Kcdtb) Then GoTo EEE

                    ' Kcdtb is a single shared record. This block overwrites every field set above
                    ' before the second kcdtb_add.
                    With Obj_kc.Kcdtb
                        .djbh = ZC_DJ.djbh
                        .dwbh = "" '如果是供货退货，就要有这个代码
                        .dwmc = ""
                        .rq = CDate(ZC_DJ.Rq.ToString(OC_format_DateTime))
                        .ywlx = YwDj_Type.Zc_zsd
                        .ck = ZC_DJ.Ck_In
                        .spbh = ZC_DJ.Spbh
                        .Ys = ZC_DJ.Ys
                        .Cm = ZC_DJ.Cm
                        .sl = ZC_DJ.sl

                        .dj = ZC_DJ.Cbdj '不管是哪个一方，成本价不变
                        .je = ZC_DJ.je

                        '按成本价，不用加权平均，销售的时候显示用的，不允许修改销售单据价格
                        .cbdj = ZC_DJ.Cbdj
                        .cbje = ZC_DJ.je

                        .gh = ZC_DJ.Gh
                        .ywy = ""
                        .fdl = 0
                        .fdje = 0
                        .StoreName = ZC_DJ.StoreName
                        .Jqbh = ZC_DJ.Jqbh
                    End With
                    If Not Obj_kc.kcdtb_add(Obj_kc.Kcdtb) Then GoTo EEE

                End If

            Next

            ' A normal save logs a "保存单据" history entry. Approval instead moves the history from
            ' the pending number Sou_djbh to the new official number.
            If Not Djsh_Flag Then
                If Not Dj_Operation_History_Add(djlx, Txtdjbh.Text, "保存单据", "") Then
                    GoTo EEE
                End If
            Else
                If Not Dj_Operation_History_Chg(YwDj_Type.Zc_ydd, Sou_djbh, YwDj_Type.Zc_zsd, Txtdjbh.Text) Then

                    GoTo EEE
                End If
            End If


            '-----------------
            CNmain.Commit()
            ' After the commit, errors in the follow-up prompts, deletes or printing must not roll
            ' back. The Catch uses this flag to return the saved number instead.
            Committed = True

            Me.Cursor = Cursors.Default
            If Not Djsh_Flag Then
                ' When a pending document is saved as official, LOA_Int_Ydd_SaveAs_Zsd_Del_Ydd = 0
                ' asks before deleting the pending one; any other value deletes it automatically.
                ' Either delete runs after the commit, outside the transaction.
                If Not Sou_djbh = "" And Sou_Dj_Type = YwDj_Type.Zc_ydd And djlx = YwDj_Type.Zc_zsd Then '新增加“从待审核单据保存为正式单据时，保存后删除原待审核单据的功能
                    If LOA_Int_Ydd_SaveAs_Zsd_Del_Ydd = 0 Then
                        Dim is_del As Boolean
                        is_del = MsgBox("单据保存成功！" + vbCrLf + vbCrLf + "单据编号:" + Txtdjbh.Text + vbCrLf + vbCrLf + "是否要删除这张待审核单？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes
                        If is_del Then
                            Del_YWDJ(Sou_Dj_Type, New String() {Sou_djbh}, True, False)
                        End If
                    Else
                        Del_YWDJ(Sou_Dj_Type, New String() {Sou_djbh}, True, False)
                        MsgBox("单据保存成功！" + vbCrLf + vbCrLf + "单据编号:" + Txtdjbh.Text + vbCrLf + vbCrLf + "原待审核单据【" + Sou_djbh + "】已自动删除")
                    End If
                Else
                    MsgBox("保存操作完成！" + vbCrLf + vbCrLf + "单据编号:" + Txtdjbh.Text)
                End If

                Dim False_Print As Boolean
                False_Print = MsgBox("您现在要打印当前单据吗？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes
                If False_Print Then
                    ' Setting Sou_djbh lets Prn_Dj print the new number.
                    Sou_djbh = Txtdjbh.Text
                    Prn_Dj(djlx)
                End If
            Else
                ' On approval, the source pending document is deleted after the commit without
                ' asking.
                Del_YWDJ(Sou_Dj_Type, New String() {Sou_djbh}, True, False)
            End If

            Save_dj = Txtdjbh.Text


        Catch ex As Exception
            Me.Cursor = Cursors.Default
            If Committed Then
                MsgBox(ex.Message, MsgBoxStyle.Critical)
                Return Txtdjbh.Text
            End If
            CNmain.Rollback()
            MsgBox("单据保存失败！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return ""
        Finally
            If Not IsNothing(DR) Then DR.Close()
        End Try

        ' Stops successful runs from falling through into the EEE failure block.
        Exit Function
' Shared failure exit for the GoTo jumps: it rolls back the transaction and restores the cursor.
EEE:
        CNmain.Rollback()
        If Not IsNothing(DR) Then DR.Close()
        Me.Cursor = Cursors.Default
        Return ""

    End Function
#End Region

#Region "作废单据"
    ''' <summary>
    ''' Asks for confirmation and reads the document's rows before opening a transaction. In one
    ''' transaction it then reverses each row's stock movement, deletes its Zc_zsd ledger entries,
    ''' marks every row as voided and logs the void. If no rows match djbh, the loop is skipped and
    ''' the remaining steps still run.
    ''' </summary>
    Public Function Dj_ZF(ByVal djbh As String) As Boolean

        If MsgBox("您确认要对单据:" + djbh + " 进行作废吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return False
        Dim DR As OleDbDataReader = Nothing
        Dim Obj_kc As New Class_SP
        Dim DT As New DataTable
        Me.Cursor = Cursors.WaitCursor
        ' SqlStr is rebuilt so no text from an earlier query is carried into this one.
        SqlStr = New System.Text.StringBuilder '--热新分配内存

        SqlStr.Append("select 商品编号,颜色,尺码,转出仓库,转入仓库,数量,作废 from [转仓单] ")
        ' Doubling single quotes keeps the document number inside the SQL string literal.
        SqlStr.Append(" where [单据编号]='").Append(djbh.Replace("'", "''")).Append("'")
        CNmain.RunSql(SqlStr.ToString, DR)
        ' DT.Load copies the rows, so the reader can be closed before the transaction starts.
        DT.Load(DR)
        If Not IsNothing(DR) Then DR.Close()
        CNmain.BeginTransaction()
        Try

            For i = 0 To DT.Rows.Count - 1
                ' The void check runs row by row, so hitting an already-voided row rolls back any
                ' stock changes made for earlier rows.
                If DT.Rows(i).Item("作废") = YwDj_Zt.ZFDJ Then
                    CNmain.Rollback()
                    MsgBox("单据已经是作废状态，不能再次作废！")
                    Me.Cursor = Cursors.Default
                    Return False
                End If
                ' Reverses the save: for quantity 5, it adds 5 back to the out warehouse and
                ' removes 5 from the in warehouse.
                If Not Obj_kc.SPKC_Add(DT.Rows(i).Item("商品编号"), DT.Rows(i).Item("颜色"), DT.Rows(i).Item("尺码"), DT.Rows(i).Item("转出仓库"), OC_DbFiledVal_Ret_DecimalVal(DT.Rows(i).Item("数量"))) Then
                    GoTo EEE
                End If
                If Not Obj_kc.SPKC_Add(DT.Rows(i).Item("商品编号"), DT.Rows(i).Item("颜色"), DT.Rows(i).Item("尺码"), DT.Rows(i).Item("转入仓库"), -1 * OC_DbFiledVal_Ret_DecimalVal(DT.Rows(i).Item("数量"))) Then
                    GoTo EEE
                End If
            Next

            If Not Obj_kc.kcdtb_del(djbh, YwDj_Type.Zc_zsd) Then
                GoTo EEE
            End If

            SqlStr = New System.Text.StringBuilder '--热新分配内存
            ' Marks all rows with this document number as voided (ZFDJ).
            SqlStr.Append("update [转仓单] set [作废]='").Append(YwDj_Zt.ZFDJ).Append("'")
            SqlStr.Append(" where [单据编号]='").Append(djbh.Replace("'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString)

            If Not Dj_Operation_History_Add(YwDj_Type.Zc_zsd, djbh, "单据作废", "") Then
                GoTo EEE
            End If

            CNmain.Commit()
            MsgBox("作废操作成功！")
            Return True

        Catch ex As Exception
            CNmain.Rollback()
            MsgBox("单据作废操作失败！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(DR) Then DR.Close()
        End Try
' Reached only by GoTo, because every path through the Try returns before this point.
EEE:
        CNmain.Rollback()
        If Not IsNothing(DR) Then DR.Close()
        Me.Cursor = Cursors.Default
        Return False

    End Function
#End Region

End Class
