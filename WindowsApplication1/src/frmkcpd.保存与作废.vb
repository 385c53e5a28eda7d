' Saves a stock-count document from the grid, and voids or restores a saved one, keeping stock,
' stock movement records and operation history in step. Save_dj asks whether to save a formal
' count or a pending-audit document, numbers it, and writes one detail row per grid row. For a
' formal count it also changes each item's stock and records the profit/loss as a movement, all in
' one CNmain transaction unless a draft is being made. Dj_ZF and Dj_CXZF read the saved rows back,
' apply the profit/loss quantity negated or as stored through SPKC_Add, drop or recreate the
' movement records and flip the 作废 flag, also in one transaction. A helper returning False sends
' each routine to the asdcvdfb label, which rolls back and resets the cursor; Option Compare Text
' makes the string tests here ignore case.
Option Compare Text

Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyDJBH.Mdl_单据编号
Imports WindowsApplication1.MyDJ.Mdl_金额_收款单_付款单

Partial Public Class frmkcpd
    Inherits System.Windows.Forms.Form

#Region "保存单据"
    '****************************************************************************************
    '功    能：  保存单据
    '参    数：  Creat_Cj_Flag：是否是生成草稿
    '            Djsh_Flag：单据是否是在单据审核的时候保存，是此参数为True，否则为False
    '****************************************************************************************
    Private Function Save_dj(Optional ByVal Creat_Cj_Flag As Boolean = False, Optional ByVal Djsh_Flag As Boolean = False) As String
        If cmbck.Text = "" Then
            MsgBox("您还没有选择仓库，不能保存！")
            Return ""
        End If
        If DGV.Rows.Count = 0 Then
            MsgBox("您还没有录入，不能保存！")
            Return ""
        End If
        ' Both period checks run before any write; a False from either returns "" without starting
        ' a transaction.
        If Not END_QCJZ(False) Then Return ""
        If Not Check_JZ_Date(DTPrq.Value) Then Return ""

        Dim Save_type As String = ""
        ' Only an interactive save asks the user: Yes saves a formal count (Pd_zsd), No saves a
        ' pending-audit document (Pd_ydd), and Cancel or closing the dialog abandons the save.
        If Creat_Cj_Flag = False And Djsh_Flag = False Then
            Dim dr As DialogResult
            Dim frm As Frmdjsavetype_select = New Frmdjsavetype_select(YwDj_Type.Pd_zsd)
            If frm Is Nothing OrElse frm.IsDisposed = True Then
                Return ""
            End If
            dr = frm.ShowDialog()
            frm.Dispose()
            Select Case dr
                Case DialogResult.Cancel
                    Return ""
                Case DialogResult.Yes
                    Save_type = YwDj_Type.Pd_zsd
                Case DialogResult.No
                    Save_type = YwDj_Type.Pd_ydd
                Case Else
                    Return ""
            End Select
        Else
            ' Drafts and audit saves skip the dialog and are always written as formal counts.
            Save_type = YwDj_Type.Pd_zsd
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim myjk As New Class_SP
        Dim dr_del As OleDb.OleDbDataReader = Nothing
        Dim Commit_Flag As Boolean = False
        ' Drafts write without a transaction, so the rollbacks below are skipped for them as well.
        If Creat_Cj_Flag = False Then CNmain.BeginTransaction()
        Try
            ' A non-empty Sou_djbh means the form holds an existing document. A formal save takes
            ' a fresh number and leaves the source for the prompts or the audit step below. A
            ' pending save deletes the source inside this transaction and reuses its number, so
            ' the document is rewritten in place.
            If Sou_djbh <> "" Then
                Txtdjbh.Text = Sou_djbh
                If Save_type = YwDj_Type.Pd_zsd Then
                    Txtdjbh.Text = GetORSet_New_Djbh(Save_type, True, True)
                Else
                    If Not Del_YWDJ(Sou_Dj_Type, New String() {Txtdjbh.Text}, False, False) Then GoTo asdcvdfb
                End If

            Else
                Txtdjbh.Text = GetORSet_New_Djbh(Save_type, True, True)
            End If
            ' An empty number from the numbering helper aborts through the rollback label.
            If Txtdjbh.Text = "" Then GoTo asdcvdfb
            Dim djzb As _DJStruct_PDD
            Dim nowdate As Date
            ' Joins the date picked in DTPrq with the current clock time; every detail row gets
            ' this same timestamp.
            nowdate = (DTPrq.Value.ToString(OC_format_Date) & " " & Now.ToString(OC_format_Time))
            Dim i As Integer
            ' The header fields, including the totals shown in the labels, are copied into every
            ' row's structure, so each stored detail row carries the whole document's totals.
            For i = 0 To DGV.Rows.Count - 1
                djzb.djbh = Txtdjbh.Text
                djzb.Djzt = YwDj_Zt.YXDJ
                djzb.Rq = nowdate
                djzb.Ck = cmbck.Text

                djzb.PD_MODE = PD_MODE
                djzb.Gh = OC_Curr_Gh
                djzb.StoreName = OC_Curr_StoreName
                djzb.Hjsl = LBhjsl.Text
                djzb.Hjje = LBhjje.Text

                djzb.HjPdqsl = LBpdqhjsl.Text
                djzb.HjPdqje = LBpdqhjje.Text
                djzb.HjYksl = LBykhjsl.Text
                djzb.HjYkje = Lbykhjje.Text
                djzb.DjBz = cmbdjbz.Text
                djzb.Jqbh = OC_Curr_jqbh


                ' A cell holding Nothing throws on ToString here; the Catch then rolls back and
                ' returns "".
                djzb.Spbh = DGV.Rows(i).Cells("商品编号").Value.ToString
                djzb.Ys = DGV.Rows(i).Cells("颜色").Value.ToString
                djzb.Cm = DGV.Rows(i).Cells("尺码").Value.ToString
                djzb.Cbdj = DGV.Rows(i).Cells("成本单价").Value
                djzb.sl = DGV.Rows(i).Cells("盘点数量").Value
                djzb.je = DGV.Rows(i).Cells("盘点金额").Value
                djzb.Pdqsl = DGV.Rows(i).Cells("盘点前数量").Value
                djzb.Pdqje = DGV.Rows(i).Cells("盘点前金额").Value
                djzb.Yksl = DGV.Rows(i).Cells("盈亏数量").Value
                djzb.Ykje = DGV.Rows(i).Cells("盈亏金额").Value

                djzb.bz = DGV.Rows(i).Cells("备注").Value.ToString

                If Not PDD_ADD(djzb, Save_type) Then GoTo asdcvdfb

                If Save_type = YwDj_Type.Pd_zsd Then

                    ' Stock is changed using the counted quantity, while the movement record below
                    ' stores the profit/loss quantity and amount, with the cost price as both unit
                    ' prices.
                    If Not myjk.SPKC_Chg(DGV.Rows(i).Cells("商品编号").Value.ToString, DGV.Rows(i).Cells("颜色").Value.ToString, DGV.Rows(i).Cells("尺码").Value.ToString, cmbck.Text, DGV.Rows(i).Cells("盘点数量").Value) Then
                        GoTo asdcvdfb
                    End If
                    myjk.Kcdtb.djbh = djzb.djbh
                    myjk.Kcdtb.dwbh = ""
                    myjk.Kcdtb.dwmc = ""
                    myjk.Kcdtb.rq = CDate(djzb.Rq.ToString(OC_format_DateTime))
                    myjk.Kcdtb.ywlx = YwDj_Type.Pd_zsd
                    myjk.Kcdtb.ck = djzb.Ck
                    myjk.Kcdtb.spbh = djzb.Spbh
                    myjk.Kcdtb.Ys = djzb.Ys
                    myjk.Kcdtb.Cm = djzb.Cm
                    myjk.Kcdtb.sl = djzb.Yksl
                    myjk.Kcdtb.dj = djzb.Cbdj
                    myjk.Kcdtb.je = djzb.Ykje
                    myjk.Kcdtb.cbdj = djzb.Cbdj
                    myjk.Kcdtb.cbje = djzb.Ykje
                    myjk.Kcdtb.gh = djzb.Gh
                    myjk.Kcdtb.ywy = ""
                    myjk.Kcdtb.fdl = 0
                    myjk.Kcdtb.fdje = 0
                    myjk.Kcdtb.StoreName = djzb.StoreName
                    myjk.Kcdtb.Jqbh = djzb.Jqbh
                    If Not myjk.kcdtb_add(myjk.Kcdtb) Then GoTo asdcvdfb
                End If

                ' Count flags are set per item, colour, size and warehouse for every non-draft
                ' save, formal or pending.
                If Creat_Cj_Flag = False Then
                    If Not SP_Pdflag_ADD(DGV.Rows(i).Cells("商品编号").Value.ToString, DGV.Rows(i).Cells("颜色").Value.ToString, DGV.Rows(i).Cells("尺码").Value.ToString, cmbck.Text) Then GoTo asdcvdfb
                End If

            Next
            ' An audit does not add a new history entry; it moves the pending document's history
            ' to the new formal number instead.
            If Djsh_Flag = False Then '单据审核不需要保存历史记录
                If Not Dj_Operation_History_Add(Save_type, Txtdjbh.Text, "保存单据", "") Then GoTo asdcvdfb
            Else
                If Not Dj_Operation_History_Chg(YwDj_Type.Pd_ydd, Sou_djbh, YwDj_Type.Pd_zsd, Txtdjbh.Text) Then GoTo asdcvdfb
            End If

            ' Commit_Flag is set right after the commit so the Catch can tell a saved document
            ' from a failed one.
            If Creat_Cj_Flag = False Then CNmain.Commit() : Commit_Flag = True

            Me.Cursor = Cursors.Default

            ' Prompts and printing happen only for interactive saves, and only after the commit.
            If Creat_Cj_Flag = False And Djsh_Flag = False Then
                '以上主要用来控制保存后是否要打印单据，草稿单不要打印，单据审核的时候不要打印
                If Sou_djbh <> "" And Sou_Dj_Type = YwDj_Type.Pd_ydd And Save_type = YwDj_Type.Pd_zsd Then '如果是“待审核单转盘点单”，询问是否要删除这张待审核单
                    ' When the setting is 0 the user is asked whether to delete the source pending
                    ' document; otherwise it is deleted at once. Either deletion runs after the
                    ' commit, outside the transaction.
                    If LOA_Int_Ydd_SaveAs_Zsd_Del_Ydd = 0 Then
                        If MsgBox("单据保存成功！" & vbCrLf & vbCrLf & "单据编号:" & Txtdjbh.Text & vbCrLf & vbCrLf & "是否要删除这张待审核单？", 4) = MsgBoxResult.Yes Then Del_YWDJ(Sou_Dj_Type, New String() {Sou_djbh}, True, False)
                    Else
                        Del_YWDJ(Sou_Dj_Type, New String() {Sou_djbh}, True, False)
                        MsgBox("单据保存成功！" & vbCrLf & vbCrLf & "单据编号:" & Txtdjbh.Text & vbCrLf & vbCrLf & "原待审核单据【" & Sou_djbh & "】已自动删除")
                    End If
                Else
                    MsgBox("保存操作完成！" & vbCrLf & vbCrLf & "单据编号:" & Txtdjbh.Text)
                End If
                If MsgBox("您现在要打印当前单据吗？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' Prn_Dj is called after Sou_djbh is pointed at the new number.
                    Sou_djbh = Txtdjbh.Text
                    Prn_Dj(Save_type, "", False, "")
                End If
            End If

            ' After an audit the source pending document is deleted outside the transaction, and
            ' the result of the delete is not checked.
            If Djsh_Flag = True Then Del_YWDJ(Sou_Dj_Type, New String() {Sou_djbh}, True, False)
            Return Txtdjbh.Text
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' An error after the commit, from a prompt, a deletion or printing, still returns the
            ' number because the document is stored.
            If Commit_Flag = True Then
                MsgBox("单据已保存！" & vbCrLf & vbCrLf & "单据编号:" & Txtdjbh.Text & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Return Txtdjbh.Text
            End If
            If Creat_Cj_Flag = False Then CNmain.Rollback()
            MsgBox("单据保存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return ""
        Finally
            If IsNothing(dr_del) = False Then dr_del.Close()
        End Try

' Reached by GoTo when any helper returns False, after Finally has run; for drafts there is no
' rollback, so rows written before the failure remain.
asdcvdfb:
        If Creat_Cj_Flag = False Then CNmain.Rollback()
        If IsNothing(dr_del) = False Then dr_del.Close()
        Me.Cursor = Cursors.Default
        Return ""
    End Function
#End Region

#Region "单据作废"
    ''' <summary>
    ''' Voiding undoes a formal count's stock effect; it returns True only when everything was
    ''' committed.
    ''' </summary>
    Public Function Dj_ZF(ByVal djbh As String) As Boolean
        If MsgBox("您确认要对单据:" & djbh & " 进行作废吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return False
        Dim dr_del As OleDb.OleDbDataReader = Nothing
        Dim myjk As New Class_SP
        Me.Cursor = Cursors.WaitCursor
        CNmain.BeginTransaction()
        Try
            Dim dt As DataTable


            SqlStr = New System.Text.StringBuilder
            ' All detail rows of the document are loaded into a DataTable and the reader is closed
            ' before any update runs on the same connection.
            SqlStr.Append("select 商品编号,颜色,尺码,仓库,盈亏数量,作废 from [盘点单] ")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString, dr_del)
            dt = New DataTable
            dt.Load(dr_del)
            dr_del.Close()
            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                ' Any row already marked void rolls back every stock change made so far and
                ' refuses the whole operation.
                If dt.Rows(i)("作废") = YwDj_Zt.ZFDJ Then
                    Me.Cursor = Cursors.Default
                    CNmain.Rollback()
                    MsgBox("单据已经是作废状态，不能再次作废！", MsgBoxStyle.OkOnly)
                    Return False
                End If
                ' The stored profit/loss quantity is reversed: a row saved with -2 passes +2 to
                ' SPKC_Add, taking back the adjustment the count made.
                If Not myjk.SPKC_Add(dt.Rows(i)("商品编号"), dt.Rows(i)("颜色"), dt.Rows(i)("尺码"), dt.Rows(i)("仓库"), -OC_DbFiledVal_Ret_DecimalVal(dt.Rows(i)("盈亏数量"))) Then GoTo asdcvdfb
            Next

            ' Removes the document's stock movement records written when it was saved.
            If Not myjk.kcdtb_del(djbh, YwDj_Type.Pd_zsd) Then GoTo asdcvdfb

            SqlStr = New System.Text.StringBuilder
            ' The flag is set on all rows of the document in one statement. A document with no
            ' rows skips the loop but still updates, logs and commits, returning True.
            SqlStr.Append("update [盘点单] set [作废]='").Append(YwDj_Zt.ZFDJ).Append("'")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString)
            If Not Dj_Operation_History_Add(YwDj_Type.Pd_zsd, djbh, "单据作废", "") Then GoTo asdcvdfb
            CNmain.Commit()
            MsgBox("作废操作成功！", MsgBoxStyle.OkOnly)
            Return True
        Catch ex As Exception
            CNmain.Rollback()
            MsgBox("单据作废操作失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If IsNothing(dr_del) = False Then dr_del.Close()
        End Try
asdcvdfb:
        CNmain.Rollback()
        If IsNothing(dr_del) = False Then dr_del.Close()
        Me.Cursor = Cursors.Default
        Return False
    End Function
    ''' <summary>
    ''' Restores a voided count by reapplying its stock effect and rebuilding its movement records,
    ''' mirroring Dj_ZF.
    ''' </summary>
    Public Function Dj_CXZF(ByVal djbh As String) As Boolean
        If MsgBox("您确认要对单据:" & djbh & " 进行撤消作废吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return False
        Dim dr_del As OleDb.OleDbDataReader = Nothing
        Dim myjk As New Class_SP
        Me.Cursor = Cursors.WaitCursor
        CNmain.BeginTransaction()
        Try
            Dim dt As DataTable


            SqlStr = New System.Text.StringBuilder
            ' 盈亏数量 appears twice in the column list; the code reads it only by name.
            SqlStr.Append("select 商品编号,颜色,尺码,仓库,盈亏数量,作废,日期, 成本单价, 盈亏数量,盈亏金额,工号 from [盘点单] ")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString, dr_del)
            dt = New DataTable
            dt.Load(dr_del)
            dr_del.Close()
            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                ' Any row already valid rolls back and refuses, so a document is never applied to
                ' stock twice.
                If dt.Rows(i)("作废") = YwDj_Zt.YXDJ Then
                    Me.Cursor = Cursors.Default
                    CNmain.Rollback()
                    MsgBox("单据已经是有效状态，不能再次撤消作废！", MsgBoxStyle.OkOnly)
                    Return False
                End If
                ' The stored profit/loss quantity is applied as it stands: a row saved with -2
                ' passes -2, redoing what Dj_ZF reversed.
                If Not myjk.SPKC_Add(dt.Rows(i)("商品编号"), dt.Rows(i)("颜色"), dt.Rows(i)("尺码"), dt.Rows(i)("仓库"), OC_DbFiledVal_Ret_DecimalVal(dt.Rows(i)("盈亏数量"))) Then GoTo asdcvdfb

                myjk.Kcdtb.djbh = djbh
                myjk.Kcdtb.dwbh = ""
                myjk.Kcdtb.dwmc = ""
                ' Date and operator number come from the stored row, but the store name comes from
                ' txtStoreName and the terminal number from the current session.
                myjk.Kcdtb.rq = dt.Rows(i)("日期")
                myjk.Kcdtb.ywlx = YwDj_Type.Pd_zsd
                myjk.Kcdtb.ck = dt.Rows(i)("仓库").ToString
                myjk.Kcdtb.spbh = dt.Rows(i)("商品编号").ToString
                myjk.Kcdtb.Ys = dt.Rows(i)("颜色").ToString
                myjk.Kcdtb.Cm = dt.Rows(i)("尺码").ToString
                myjk.Kcdtb.sl = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(i)("盈亏数量"))
                myjk.Kcdtb.dj = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(i)("成本单价"))
                myjk.Kcdtb.je = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(i)("盈亏金额"))
                myjk.Kcdtb.cbdj = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(i)("成本单价"))
                myjk.Kcdtb.cbje = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(i)("盈亏金额"))
                myjk.Kcdtb.gh = dt.Rows(i)("工号")
                myjk.Kcdtb.ywy = ""
                myjk.Kcdtb.fdl = 0
                myjk.Kcdtb.fdje = 0
                myjk.Kcdtb.StoreName = txtStoreName.Text
                myjk.Kcdtb.Jqbh = OC_Curr_jqbh
                If Not myjk.kcdtb_add(myjk.Kcdtb) Then GoTo asdcvdfb
            Next


            SqlStr = New System.Text.StringBuilder
            ' All rows of the document are set back to valid together, then history is written and
            ' the transaction committed.
            SqlStr.Append("update [盘点单] set [作废]='").Append(YwDj_Zt.YXDJ).Append("'")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString)
            If Not Dj_Operation_History_Add(YwDj_Type.Pd_zsd, djbh, "撤消作废", "") Then GoTo asdcvdfb
            CNmain.Commit()
            MsgBox("撤消作废操作成功！", MsgBoxStyle.OkOnly)
            Return True
        Catch ex As Exception
            CNmain.Rollback()
            MsgBox("单据撤消作废操作失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If IsNothing(dr_del) = False Then dr_del.Close()
        End Try
' Reached by GoTo when a stock or history helper returns False: everything done so far is rolled
' back and False is returned.
asdcvdfb:
        CNmain.Rollback()
        If IsNothing(dr_del) = False Then dr_del.Close()
        Me.Cursor = Cursors.Default
        Return False
    End Function
#End Region

End Class
