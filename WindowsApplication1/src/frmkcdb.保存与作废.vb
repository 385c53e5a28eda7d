' Holds the save, void and print logic for the stock transfer form. Save_dj checks the form and
' picks a save type: Db_zsd or Db_ydd, or always Db_zsd when approving through Djsh. It then
' writes one transfer row per grid line inside a single CNmain transaction. Only Db_zsd saves also
' change stock and write Kcdtb records. Dj_ZF reverses those stock changes and marks the document
' void in its own transaction. Prn_Dj builds a four-table DataSet from the form fields and grid
' for a FastReport template, and it relies on Sou_djbh to decide whether the number is printed.
Option Compare Text

Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyDJBH.Mdl_单据编号
Imports WindowsApplication1.MyDJ.Mdl_金额_收款单_付款单
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyTempSave.Mdl_临时文件
Imports WindowsApplication1.Fastreport_Prn.Mdl_prn

Partial Public Class frmkcdb
    Inherits System.Windows.Forms.Form

    '用于保存库存记录的数据


    Public Sub Prn_Dj(ByVal Djtype As String, Optional ByVal _PrinterName As String = "", Optional ByVal _Edit_Flag As Boolean = False, Optional ByVal _FrxFilename As String = "")
        ' Starts as Nothing so the Finally block can tell whether the print dialog was ever
        ' created and needs disposing.
        Dim frmprndjfrm As frmprndj = Nothing

        Dim dsPrn As DataSet '待打印的数据集
        Dim dtGSXX As DataTable, dtKHXX As DataTable
        Dim dtDjHz As DataTable, dtMxjl As DataTable
        Dim MyReport As FastReport.Report

        ' RegisterData exposes each table under its TableName, so these four names are the data
        ' source names the report works with.
        dsPrn = New System.Data.DataSet
        '公司信息
        dtGSXX = New DataTable
        dtGSXX.TableName = "公司信息"
        dsPrn.Tables.Add(dtGSXX)
        '客户信息
        dtKHXX = New DataTable
        dtKHXX.TableName = "客户信息"
        dsPrn.Tables.Add(dtKHXX)
        '单据汇总表
        dtDjHz = New DataTable
        dtDjHz.TableName = "单据汇总"
        dsPrn.Tables.Add(dtDjHz)
        '明细记录表
        dtMxjl = New DataTable
        dtMxjl.TableName = "明细记录"
        dsPrn.Tables.Add(dtMxjl)

        Prn_Fill_Gsxx(dtGSXX) '填充公司信息列到打印的数据集表里
        Prn_Fill_khxx(dtKHXX, Uc_kh1.GetBh())
        ' The number is printed only for a Db_zsd print or when the form has a source number;
        ' otherwise the field is blank. Save_dj sets Sou_djbh before calling here, so a freshly
        ' saved Db_ydd document still shows its number.
        Dt_Add_ColAndVal_Str(dtDjHz, "单据编号", IIf(Djtype = YwDj_Type.Db_zsd Or Me.Sou_djbh <> "", Me.Txtdjbh.Text, ""))
        Dt_Add_ColAndVal_Str(dtDjHz, "调拨方向", Me.CmbDrDc.Text)
        Dt_Add_ColAndVal_Str(dtDjHz, "制单工号", Me.txtgh.Text)
        Dt_Add_ColAndVal_Str(dtDjHz, "门店名称", Me.txtStoreName.Text)
        Dt_Add_ColAndVal_Str(dtDjHz, "机器编号", Me.txtjqbh.Text)
        ' Only two values are possible: blank for a live document, or the literal 作废 when ZF_Flag
        ' is set.
        Dt_Add_ColAndVal_Str(dtDjHz, "是否作废", IIf(Me.ZF_Flag = False, "", "作废"))
        Dt_Add_ColAndVal_Str(dtDjHz, "制单日期", Me.DTPrq.Value.ToString(OC_format_Date))
        Dt_Add_ColAndVal_Str(dtDjHz, "仓库", Me.cmbck.Text)
        Dt_Add_ColAndVal_Str(dtDjHz, "单据备注", Me.cmbdjbz.Text)
        Dt_Add_ColAndVal_Str(dtDjHz, "数量合计", Me.LBhjsl.Text)
        Dt_Add_ColAndVal_Str(dtDjHz, "金额合计", Me.Lbhjje.Text)
        ' The written-out amount is derived from the total label's text, so it always matches the
        ' on-screen total rather than a recomputed sum.
        Dt_Add_ColAndVal_Str(dtDjHz, "合计金额大写", RMB_DX(OC_DbFiledVal_Ret_DecimalVal(Me.Lbhjje.Text)))

        ' Detail rows come straight from the grid, so the printout reflects unsaved edits as well.
        Prn_Fill_Dgv_To_DataTable(dtMxjl, Me.DGV)

        ' The report is created before the Try so that Finally can always dispose it, including on
        ' the early Exit Sub paths.
        MyReport = New FastReport.Report
        Try
        MyReport.RegisterData(dsPrn)
        MyReport.PrintSettings.ShowDialog = False

        ' Edit mode loads the caller's template file and opens the designer; nothing is printed on
        ' this path.
        If _Edit_Flag Then
            MyReport.Load(_FrxFilename)
            MyReport.Design()
        Else
            MyReport.Load(Application.StartupPath & "\" & LOC_Str_PrnFile_db)
            MyReport.PrintSettings.ShowDialog = False

            ' With no printer given, the selection dialog supplies printer and copy count.
            ' Cancelling it exits with nothing printed, and choosing preview shows the report
            ' instead of printing.
            If _PrinterName = "" Then
                frmprndjfrm = New frmprndj(Me.DGV, LOC_Str_PrnFile_db, YwDj_Type.Db_zsd)
                If frmprndjfrm.ShowDialog <> System.Windows.Forms.DialogResult.OK Then Exit Sub
                MyReport.PrintSettings.Printer = frmprndjfrm.CmbPrinter.Text
                MyReport.PrintSettings.Copies = frmprndjfrm.NUDcopierNum.Value

                If frmprndjfrm.Pre_Flag Then
                    MyReport.Show(True)
                    Exit Sub
                End If
            Else
                ' A caller-supplied printer prints straight away with the template's default copy
                ' count and no dialog.
                MyReport.PrintSettings.Printer = _PrinterName
            End If

            MyReport.Print()
        End If
        Finally
            If frmprndjfrm IsNot Nothing Then frmprndjfrm.Dispose()
            MyReport.Dispose()
        End Try

    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' On a warehouse change, each grid row's stock column is refreshed for the newly chosen
    ''' warehouse. Chg_CK then updates the temporary save keyed by TempSave_Djbh_Rq. A row with an
    ''' empty 商品编号, 颜色 or 尺码 cell would throw on ToString.
    ''' </summary>
    Private Sub cmbck_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbck.SelectedIndexChanged
        If Me.DGV.Rows.Count > 0 Then
            Dim ck As New Class_SP
            For i = 0 To Me.DGV.Rows.Count - 1
                Me.DGV.Rows(i).Cells("当前仓库库存").Value = ck.Get_SP_KCSL(Me.DGV.Rows(i).Cells("商品编号").Value.ToString(), Me.DGV.Rows(i).Cells("颜色").Value.ToString(), Me.DGV.Rows(i).Cells("尺码").Value.ToString(), Me.cmbck.Text)
            Next
            Chg_CK(Me.TempSave_Djbh_Rq, Me.cmbck.Text)
        Else

        End If
    End Sub

    ''' <summary>
    ''' The Enabled check guards against a second click while a save runs. Save_dj returns the
    ''' document number on success and an empty string otherwise, so the form is cleared only after
    ''' a successful save.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Try
            If Me.BtnSave.Enabled = False Then Exit Sub
            Me.BtnSave.Enabled = False
            Dim bcjg As String = Me.Save_dj(False)
            Me.BtnSave.Enabled = True
            If bcjg <> "" Then
                Me.Clear_val(False)
            End If
        Catch ex As Exception
            MsgBox("单据保存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Re-enabling in Finally keeps the button usable even when Save_dj throws.
            Me.BtnSave.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' No return type is declared, so this returns the Boolean as an Object.
    ''' </summary>
    Private Function Check_Start_Input_Condition()
        If Me.cmbck.Text = "" Then
            MsgBox("请先选择您要调拨的仓库！")
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Approval path: the True flag makes Save_dj skip the save-type dialog and force Db_zsd. After
    ''' commit it moves the operation history from Sou_djbh and deletes that source document.
    ''' </summary>
    Public Function Djsh(ByVal djbh As String) As String
        Djsh = Me.Save_dj(True)
    End Function


    ''' <summary>
    ''' Returns the saved document number, or an empty string on any validation failure, cancel, or
    ''' rollback. The checks run in order: direction, customer, warehouse, at least one row, then
    ''' the period checks.
    ''' </summary>
    Private Function Save_dj(ByVal Djsh_Flag As Boolean) As String '1为 单据审核操作 调用此函数

        '单据表名称
        Dim Type_Dj_Type As String
        Dim kc_sp As Class_SP
        Dim dr As OleDb.OleDbDataReader
        Dim Str_SaveDB As String
        Dim Kcdbd_Struct_DBD As _DJStruct_DBD

        If Me.CmbDrDc.Text = "" Then
            MsgBox("请先选择调拨方向！")
            Me.CmbDrDc.Focus()
            Save_dj = ""
        ElseIf Me.Uc_kh1.Check_kh_Exist = False Then
            MsgBox("请先选择客户！")
            Me.Uc_kh1.cmbkh.Focus()
            Save_dj = ""
        ElseIf Me.cmbck.Text = "" Then
            MsgBox("调拨的仓库名称不能为空！")
            Save_dj = ""
        ElseIf Me.DGV.Rows.Count = 0 Then
            MsgBox("您还没有录入，不能保存！")
            Save_dj = ""
        Else

            ' Either period check failing stops the save before any transaction starts.
            If Mdl_公共子程序.END_QCJZ(False) = False Then
                Save_dj = ""
                Exit Function
            End If

            If Mdl_公共子程序.Check_JZ_Date(Me.DTPrq.Value) = False Then
                Save_dj = ""
                Exit Function
            End If

            Str_SaveDB = ""

            ' In the dialog, Yes saves as Db_zsd and No saves as Db_ydd. Any other result, such as
            ' closing the dialog, cancels the save.
            If Djsh_Flag = False Then
                Dim frmdjsavetype_selectfrm As New Frmdjsavetype_select(YwDj_Type.Db_zsd)
                If frmdjsavetype_selectfrm Is Nothing OrElse frmdjsavetype_selectfrm.IsDisposed Then
                    Save_dj = ""
                    Exit Function
                Else

                    Dim res = frmdjsavetype_selectfrm.ShowDialog()
                    frmdjsavetype_selectfrm.Dispose()

                    Select Case res
                        Case DialogResult.Yes
                            Str_SaveDB = YwDj_Type.Db_zsd
                        Case DialogResult.No
                            Str_SaveDB = YwDj_Type.Db_ydd
                        Case Else
                            Save_dj = ""
                            Exit Function
                    End Select
                End If
            Else
                Str_SaveDB = YwDj_Type.Db_zsd
            End If
            '检查库存是否足够冲减(只有是暂时单 并且是负库存设定为不能出库时有效)
            If Str_SaveDB = YwDj_Type.Db_zsd Then
                ReDim Check_Kcsl_SPBH(Me.DGV.Rows.Count - 1)
                ReDim Check_Kcsl_Ys(Me.DGV.Rows.Count - 1)
                ReDim Check_Kcsl_Cm(Me.DGV.Rows.Count - 1)
                ReDim Check_Kcsl_SL(Me.DGV.Rows.Count - 1)
                For i As Integer = 0 To DGV.Rows.Count - 1
                    Check_Kcsl_SPBH(i) = Me.DGV.Rows(i).Cells("商品编号").Value
                    Check_Kcsl_Ys(i) = Me.DGV.Rows(i).Cells("颜色").Value
                    Check_Kcsl_Cm(i) = Me.DGV.Rows(i).Cells("尺码").Value
                    Check_Kcsl_SL(i) = Me.DGV.Rows(i).Cells("调拨数量").Value
                    If Me.CmbDrDc.Text = "调出" Then
                        Check_Kcsl_SL(i) = Check_Kcsl_SL(i) * -1
                    End If
                Next

                '查出之后要弹出哪些商品的库存不够
                kc_sp = New Class_SP
                If kc_sp.SPKC_Check_FKC(Me.Check_Kcsl_SPBH, Me.Check_Kcsl_Ys, Me.Check_Kcsl_Cm, Me.Check_Kcsl_SL, Me.cmbck.Text) = False Then

                    Save_dj = ""
                    Exit Function
                End If
            End If

            Me.Cursor = Cursors.WaitCursor
            ' Every write below goes through CNmain until Commit. The Committed flag lets the
            ' Catch tell a failure before commit, which is rolled back, from one after it.
            kc_sp = New Class_SP
            dr = Nothing
            Dim Committed As Boolean = False
            Call CNmain.BeginTransaction()

            Try
                ' When saving from an existing document, Db_zsd always gets a fresh number. Db_ydd
                ' instead deletes the old rows and reuses Sou_djbh, and a failed delete aborts the
                ' save.
                If Me.Sou_djbh <> "" Then
                    Me.Txtdjbh.Text = Sou_djbh

                    If Str_SaveDB = YwDj_Type.Db_zsd Then
                        Me.Txtdjbh.Text = GetORSet_New_Djbh(Str_SaveDB, True, True)
                    Else
                        If Mdl_单据打开_删除.Del_YWDJ(Me.Sou_Dj_Type, New String() {Me.Txtdjbh.Text}, False, False) = False Then Exit Try
                    End If

                Else
                    Me.Txtdjbh.Text = GetORSet_New_Djbh(Str_SaveDB, True, True)
                End If


                ' An empty number means numbering failed; Exit Try skips Commit and falls through
                ' to the rollback after End Try.
                If Me.Txtdjbh.Text = "" Then Exit Try


                Dim Rq As Date
                ' The saved timestamp combines the picker's date with the current clock time,
                ' converted implicitly from the formatted string.
                Rq = (Me.DTPrq.Value.ToString(OC_format_Date) & " " & Now.ToString(OC_format_Time))
                For j As Integer = 0 To Me.DGV.Rows.Count - 1

                    ' The header fields are repeated in every row. Quantities and amounts keep
                    ' their sign only when the direction is 调入; any other direction text is stored
                    ' negated. For example, a 调出 total of 10 is saved as -10.
                    With Kcdbd_Struct_DBD
                        .djbh = Me.Txtdjbh.Text
                        .drdc = Me.CmbDrDc.Text
                        .khbh = Me.Uc_kh1.GetBh
                        .zf = YwDj_Zt.YXDJ
                        .rq = Rq
                        .ck = Me.cmbck.Text
                        .gh = OC_Curr_Gh
                        .StoreName = OC_Curr_StoreName
                        .Jqbh = OC_Curr_jqbh
                        .Hjsl = CDec(IIf(Me.CmbDrDc.Text = "调入", CDec(Me.LBhjsl.Text), CDec(Me.LBhjsl.Text) * -1))
                        .Hjje = CDec(IIf(Me.CmbDrDc.Text = "调入", CDec(Me.Lbhjje.Text), CDec(Me.Lbhjje.Text) * -1))
                        .Djbz = Me.cmbdjbz.Text
                        .Spbh = Me.DGV.Rows(j).Cells("商品编号").Value.ToString()
                        .Ys = Me.DGV.Rows(j).Cells("颜色").Value.ToString()
                        .Cm = Me.DGV.Rows(j).Cells("尺码").Value.ToString()
                        .SL = CDec(IIf(Me.CmbDrDc.Text = "调入", CDec(Me.DGV.Rows(j).Cells("调拨数量").Value), CDec(Me.DGV.Rows(j).Cells("调拨数量").Value) * -1))
                        .Cbdj = CDec(Me.DGV.Rows(j).Cells("成本单价").Value)
                        .Je = CDec(IIf(Me.CmbDrDc.Text = "调入", CDec(Me.DGV.Rows(j).Cells("调拨金额").Value), CDec(Me.DGV.Rows(j).Cells("调拨金额").Value) * -1))
                        .Bz = Me.DGV.Rows(j).Cells("备注").Value.ToString
                    End With

                    ' Any failed write exits the Try, which skips Commit and ends in the rollback
                    ' below, so no partial document is kept.
                    If KCDBD_ADD(Kcdbd_Struct_DBD, Str_SaveDB) = False Then Exit Try

                    ' Stock is changed by the same signed quantity as the stored row. The
                    ' stock-detail record reuses the cost price as the unit price and the line
                    ' amount as the cost amount.
                    If Str_SaveDB = YwDj_Type.Db_zsd Then
                        '如果是暂时性单据，就直接更新库存
                        If kc_sp.SPKC_Add(Me.DGV.Rows(j).Cells("商品编号").Value.ToString() _
                            , Me.DGV.Rows(j).Cells("颜色").Value.ToString _
                            , Me.DGV.Rows(j).Cells("尺码").Value.ToString _
                            , Me.cmbck.Text _
                            , CDec(IIf(Me.CmbDrDc.Text = "调入", CDec(Me.DGV.Rows(j).Cells("调拨数量").Value), CDec(Me.DGV.Rows(j).Cells("调拨数量").Value) * -1))) = False Then Exit Try

                        With kc_sp.Kcdtb
                            .djbh = Kcdbd_Struct_DBD.djbh
                            .dwbh = Kcdbd_Struct_DBD.khbh
                            .dwmc = Me.Uc_kh1.Getmc()
                            .rq = Kcdbd_Struct_DBD.rq.ToString(OC_format_DateTime)
                            .ywlx = YwDj_Type.Db_zsd
                            .ck = Kcdbd_Struct_DBD.ck
                            .spbh = Kcdbd_Struct_DBD.Spbh
                            .Ys = Kcdbd_Struct_DBD.Ys
                            .Cm = Kcdbd_Struct_DBD.Cm
                            .sl = Kcdbd_Struct_DBD.SL
                            .dj = Kcdbd_Struct_DBD.Cbdj
                            .je = Kcdbd_Struct_DBD.Je
                            .cbdj = Kcdbd_Struct_DBD.Cbdj
                            .cbje = Kcdbd_Struct_DBD.Je
                            .gh = Kcdbd_Struct_DBD.gh
                            .ywy = ""
                            .fdl = 0
                            .fdje = 0
                            .StoreName = Kcdbd_Struct_DBD.StoreName
                            .Jqbh = Kcdbd_Struct_DBD.Jqbh
                        End With
                        If kc_sp.kcdtb_add(kc_sp.Kcdtb) = False Then Exit Try
                    End If

                Next

                ' A normal save adds a 保存单据 history entry. Approval instead moves the history from
                ' the source Db_ydd number to the new Db_zsd number.
                If Djsh_Flag = False Then

                    If Dj_Operation_History_Add(Str_SaveDB, Me.Txtdjbh.Text, "保存单据", "") = False Then Exit Try

                Else
                    '审核操作
                    If Dj_Operation_History_Chg(YwDj_Type.Db_ydd, Me.Sou_djbh, YwDj_Type.Db_zsd, Me.Txtdjbh.Text) = False Then Exit Try

                End If

                ' Anything that fails after this point, such as a message, deletion or printing,
                ' reaches the Catch with Committed set. The save is then kept and the number is
                ' still returned.
                Call CNmain.Commit()
                Committed = True
                Me.Cursor = Cursors.Default

                If Djsh_Flag = False Then

                    ' Converting a Db_ydd source into Db_zsd leaves the source in place until now.
                    ' A setting of 0 asks before deleting it; any other value deletes it
                    ' automatically. Either way the deletion runs after commit, outside the
                    ' transaction.
                    If (Me.Sou_djbh <> "") And (Me.Sou_Dj_Type = YwDj_Type.Db_ydd) And (Str_SaveDB = YwDj_Type.Db_zsd) Then
                        If LOA_Int_Ydd_SaveAs_Zsd_Del_Ydd = 0 Then
                            If MsgBox("单据保存成功！" & vbCrLf & vbCrLf & "单据编号:" & Me.Txtdjbh.Text & vbCrLf & vbCrLf & "是否要删除这张待审核单？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                Call Mdl_单据打开_删除.Del_YWDJ(Me.Sou_Dj_Type, {Sou_djbh}, True, False)
                            End If
                        Else
                            Call Mdl_单据打开_删除.Del_YWDJ(Me.Sou_Dj_Type, {Sou_djbh}, True, False)
                            MsgBox("单据保存成功！" & vbCrLf & vbCrLf & "单据编号:" & Me.Txtdjbh.Text & vbCrLf & vbCrLf & "原待审核单据【" & Sou_djbh & "】已自动删除")
                        End If
                    Else
                        MsgBox("保存操作完成！" & vbCrLf & vbCrLf & "单据编号:" & Me.Txtdjbh.Text)
                    End If

                    If MsgBox("您现在要打印当前单据吗？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        ' Setting Sou_djbh makes Prn_Dj print the new number whatever the save
                        ' type.
                        Me.Sou_djbh = Txtdjbh.Text
                        Me.Prn_Dj(Str_SaveDB)
                    End If
                Else
                    ' For approval, the source document is deleted only after the new one has
                    ' committed.
                    Call Mdl_单据打开_删除.Del_YWDJ(Me.Sou_Dj_Type, {Me.Sou_djbh}, True, False)
                End If

                Return Me.Txtdjbh.Text
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                If Committed Then
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                    Return Me.Txtdjbh.Text
                End If
                CNmain.Rollback()
                MsgBox("单据保存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Return ""
            Finally

                If Not IsNothing(dr) Then dr.Close()

            End Try
            ' Reached only through Exit Try after a failed step: the transaction is rolled back
            ' and an empty string is returned without a message.
            CNmain.Rollback()
            If Not IsNothing(dr) Then dr.Close()
            Me.Cursor = Cursors.Default
            Return ""

        End If
    End Function

    ''' <summary>
    ''' Returns True only after commit. Declining the confirmation, or a failed Check_kc for 作废,
    ''' returns False before any transaction starts.
    ''' </summary>
    Public Function Dj_ZF(ByVal djbh As String) As Boolean

        Dim dt As DataTable
        Dim kc_sp As Class_SP
        Dim dr As OleDb.OleDbDataReader

        If MsgBox("您确认要对单据:" & djbh & " 进行作废吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Return False
        End If

        If Check_kc(djbh, "作废") = False Then
            Return False
        End If

        dr = Nothing
        kc_sp = New Class_SP
        dt = New DataTable

        Me.Cursor = Cursors.WaitCursor
        CNmain.BeginTransaction()
        '表本身的操作，是作废处理
        Try
            SqlStr = New Text.StringBuilder
            With SqlStr
                .Append("select 商品编号,颜色,尺码,仓库,调拨数量,作废 from [调拨单] ")
                ' Apostrophes are doubled so the document number stays a single SQL string
                ' literal.
                .Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            End With

            CNmain.RunSql(SqlStr.ToString, dr)
            dt = New DataTable
            ' The reader is loaded into a table and closed before any further commands run on the
            ' same connection inside the transaction.
            dt.Load(dr)
            If Not IsNothing(dr) Then dr.Close()

            '库存主表


            For i As Integer = 0 To dt.Rows.Count - 1
                ' The status is checked row by row, so earlier rows may already have changed
                ' stock. The rollback here undoes those changes.
                If dt.Rows(i).Item("作废") = YwDj_Zt.ZFDJ Then
                    Me.Cursor = Cursors.Default
                    CNmain.Rollback()
                    MsgBox("单据已经是作废状态，不能再次作废！")
                    Return False
                End If
                ' Negating the stored signed quantity reverses the original save. A 调出 row stored
                ' as -5 adds 5 back to its warehouse.
                If kc_sp.SPKC_Add(dt.Rows(i).Item("商品编号") _
                                  , dt.Rows(i).Item("颜色") _
                                  , dt.Rows(i).Item("尺码") _
                                  , dt.Rows(i).Item("仓库") _
                                  , -OC_DbFiledVal_Ret_DecimalVal(dt.Rows(i).Item("调拨数量"))) = False Then
                    Exit Try
                End If

            Next

            ' Removes the stock-detail records that the Db_zsd save wrote for this number.
            If kc_sp.kcdtb_del(djbh, YwDj_Type.Db_zsd) = False Then
                Exit Try
            End If


            '更改单据状态
            SqlStr = New Text.StringBuilder
            With SqlStr
                ' Every row of the document is marked void in one statement.
                .Append("update [调拨单] set [作废]='").Append(YwDj_Zt.ZFDJ).Append("'")
                .Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            End With
            CNmain.RunSql(SqlStr.ToString)

            If Dj_Operation_History_Add(YwDj_Type.Db_zsd, djbh, "单据作废", "") = False Then
                Exit Try
            End If

            CNmain.Commit()
            MsgBox("作废操作成功！")
            Return True
        Catch ex As Exception
            CNmain.Rollback()
            MsgBox("单据作废操作失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(dr) Then dr.Close()
        End Try
        ' Reached only through Exit Try after a failed stock or history step: the transaction is
        ' rolled back and False is returned without a message.
        CNmain.Rollback()
        If Not IsNothing(dr) Then dr.Close()
        Me.Cursor = Cursors.Default
        Return False
    End Function

End Class
