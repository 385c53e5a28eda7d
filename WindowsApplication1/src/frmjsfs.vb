' Maintains the list of settlement methods in the [结算方式] table through an editable grid, and with
' Option Compare Text every string = and <> below ignores case. Load_jsfs_dgv fills Dt with a
' hidden 原名称 column that keeps each row's name as loaded, then appends blank rows for new entries.
' The CellValidating handler guards names and amounts while editing. _Save compares 原名称 with 名称
' row by row to delete, insert or rename inside one transaction, carries renames into the default
' settings and the history tables, and calls QC_JE_Save before committing. Every save ends by
' reloading the grid.
Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyYgxx
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.OffLineSale
Imports WindowsApplication1.MyDJ

Public Class frmjsfs

    ''' <summary>
    ''' Grid helper that copies the reader into Dt and binds Dt to DGV; each load sets its
    ''' properties again before use.
    ''' </summary>
    Private CLass_Dgv As New Class_SQLRD_DT_DGV
    ''' <summary>
    ''' Shared SQL buffer reused by the load, save and opening-balance methods.
    ''' </summary>
    Private SqlStr As String = ""
    ''' <summary>
    ''' Replaced with a new table on each load, so rows from a previous load are not kept.
    ''' </summary>
    Private Dt As New DataTable


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        SetIcon(Me)
        ' The permission check for this window runs before the form is shown; when it fails the
        ' form is closed at once.
        If OC_Check_Ygqx("管理结算方式", True, "") = False Then
            Me.Close()
        End If

    End Sub

    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The 期初建帐 flag decides whether opening balances can be entered; the label shows that this
        ' mode is on.
        If LOA_Int_qcjz_flag = 1 Then
            Me.lbqczt.Visible = True
        Else
            Me.lbqczt.Visible = False
        End If
        Call Load_jsfs_dgv()
    End Sub

    Private Sub Load_jsfs_dgv()
        Dim Rd As OleDbDataReader = Nothing
        Try
            ' 原名称 is a copy of 名称 that stays hidden and unedited. _Save compares the two to tell
            ' unchanged, renamed, deleted and new rows apart.
            SqlStr = "select [名称] as [原名称],[名称],[金额] from [结算方式]   order by [顺序] "

            CNmain.RunSql(SqlStr.ToString, Rd)

            Dt = New DataTable

            CLass_Dgv.T_Add_NO = False
            CLass_Dgv.T_Dgv = Me.DGV
            CLass_Dgv.T_Dt = Me.Dt
            CLass_Dgv.T_SQLreader = Rd
            CLass_Dgv.T_RowHeadersVisible = False
            ' An empty array, so the helper adds no summed columns.
            Dim ary(-1) As String

            CLass_Dgv.T_Sumcol_hjcols = ary
            CLass_Dgv.T_Sumcol_Text = ""

            CLass_Dgv.OC_SQLreader_fill_DT()

            '添加20条空白行
            Dim mydr As DataRow
            ' Blank rows for new methods. Their 原名称 is left unset and reads as "" in _Save, so a
            ' name typed here becomes an insert and a row left blank is skipped.
            For t As Integer = 1 To 20
                mydr = Me.Dt.Rows.Add
                mydr("名称") = ""
                mydr("金额") = 0
            Next

            CLass_Dgv.OC_Dt_To_Dgv()

            DGV.Columns("原名称").Visible = False

            DGV.ReadOnly = False

            ' The 金额 column is editable only in opening-balance mode. Otherwise the stored amounts
            ' are shown read-only.
            If LOA_Int_qcjz_flag = 1 Then
                DGV.Columns("金额").ReadOnly = False
            Else
                DGV.Columns("金额").ReadOnly = True
            End If

            DGV.Columns("名称").Width = 250
        Catch ex As Exception
            MsgBox("读取结算方式出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(Rd) Then
                Rd.Close()
            End If
        End Try
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        ' Passes the grid and the key "frmjsfs.DGV" to the shared print form.
        Dim Frm As New frmprndgv(DGV, Me.Name & "." & Me.DGV.Name, "结算方式", "")

        If Frm Is Nothing OrElse Frm.IsDisposed = True Then Exit Sub
        Frm.ShowDialog()
        Frm.Dispose()
    End Sub

    Private Sub DGV_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating

        Dim field_name As String

        field_name = DGV.Columns(e.ColumnIndex).Name.ToString

        If field_name = "名称" Then
            ' CurrentCell.Value still holds the value from before the edit, while e.FormattedValue
            ' holds the typed text. That is how a rename of a built-in method is detected.
            Dim val As Object = DGV.CurrentCell.Value
            '名称是不可以更改的
            If val = "现金" OrElse val = "会员卡" OrElse val = "代金券" OrElse val = "微信" OrElse val = "支付宝" Then
                ' Retyping the same reserved name is allowed; only a different value is refused.
                If DGV.CurrentCell.Value <> e.FormattedValue.ToString Then
                    e.Cancel = True
                    MessageBox.Show("此结算方式是必需要保留的，不可以更改！")
                End If

            Else
                ' Any other name is stored after passing through OC_Str_Rules.
                DGV.CurrentCell.Value = OC_Str_Rules(e.FormattedValue.ToString())

            End If

        ElseIf field_name = "金额" Then

            Try
                If Not IsNumeric(e.FormattedValue.ToString()) Then
                    e.Cancel = True
                    MsgBox("要求录入数字！", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' A numeric entry is still refused above OC_Max_Val. A conversion error from CDec
                ' lands in the Catch and is reported as a non-number.
                If CDec(e.FormattedValue.ToString()) > OC_Max_Val Then
                    MsgBox("您录入的数值过大，请检查！")
                    e.Cancel = True
                    Exit Sub
                End If

                DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = CDec(e.FormattedValue.ToString())


            Catch ex As Exception
                e.Cancel = True
                MsgBox("要求录入数字！", MsgBoxStyle.Information)
            End Try

        End If
    End Sub

    Private Sub DGV_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellEndEdit
        Dgv_Cell_Str_Rules(DGV, e, "名称")
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Call _Save(True)
    End Sub

    ''' <summary>
    ''' Returns False and names the first duplicated non-blank name; blank rows are ignored. The
    ''' Is_Exist_Dgv_Have_Val call passes the row's own index t.
    ''' </summary>
    Private Function Check_DGv_RepeatVal() As Boolean

        Dim field_name As String = "名称"
        Dim val As String = ""


        For t As Integer = 0 To DGV.Rows.Count - 1
            val = DGV.Rows(t).Cells(field_name).Value.ToString

            If val = "" Then
                Continue For
            End If

            If Is_Exist_Dgv_Have_Val(DGV, field_name, val, t) = True Then
                MsgBox(val & " 的名称重复了！")
                Return False
            End If
        Next

        Return True

    End Function

    Private Function _Save(ByVal Prompt_Falg As Boolean) As Boolean

        ' Nothing is written, and no transaction is opened, while two rows share a name.
        If Check_DGv_RepeatVal() = False Then Return False

        Me.Cursor = Cursors.WaitCursor
        CNmain.BeginTransaction()
        ' Copies of the default methods are kept so that every rollback path can restore the
        ' globals along with the database.
        Dim Old_Default_PF As String = LOC_Str_JSFS_Default_PF
        Dim Old_Default_JH As String = LOC_Str_JSFS_Default_JH

        Dim Rd As OleDbDataReader = Nothing
        Try

            '先把所有的顺序改成-1，避免保存时唯一索引冲突
            CNmain.RunSql("update  [结算方式] set [顺序]=-1")

            Dim C_oldname As String
            Dim C_newname As String
            Dim Jsfs_Old As New List(Of String), Jsfs_New As New List(Of String)
            Dim table(-1) As String
            Dim x As Integer

            For t As Integer = 0 To DGV.Rows.Count - 1

                C_oldname = DGV.Rows(t).Cells("原名称").Value.ToString
                C_newname = DGV.Rows(t).Cells("名称").Value.ToString.Trim

                ' With 原名称 set and 名称 blank the method is deleted. With both blank the row matches
                ' no branch and is skipped. New and renamed names are stored in upper case.
                If C_oldname <> "" And C_newname = "" Then
                    '删除该结算方式
                    CNmain.RunSql("delete * from [结算方式] where [名称]='" & C_oldname.Replace("'", "''") & "' and [顺序]=-1")
                ElseIf C_oldname = "" And C_newname <> "" Then
                    SqlStr = "insert into [结算方式] (顺序,名称,金额) " _
                    & "values (" & t & ",'" & C_newname.ToUpper.Replace("'", "''") & "'," & 0 & ")"

                    CNmain.RunSql(SqlStr.ToString)

                ElseIf C_oldname <> "" And C_newname <> "" Then
                    ' The [顺序]=-1 filter matches only rows not yet touched in this pass. For
                    ' example, when row 0 changes A to B and row 1 changes B to A, row 0 sets the
                    ' original A to name B with order 0. Row 1's filter then skips that record and
                    ' updates the original B, which still has order -1.
                    SqlStr = "update [结算方式] set [名称]='" & C_newname.ToUpper.Replace("'", "''") & "',[顺序]=" & t
                    SqlStr = SqlStr & " where [名称]='" & C_oldname.Replace("'", "''") & "' and [顺序]=-1"
                    CNmain.RunSql(SqlStr.ToString)

                    ' A change of case alone needs no default or history update, because
                    ' comparisons here ignore case.
                    If C_oldname.ToUpper = C_newname.ToUpper Then
                        Continue For
                    End If

                    '更新默认的结算方式
                    If Old_Default_PF = C_oldname Then
                        LOC_Str_JSFS_Default_PF = C_newname
                    End If

                    If Old_Default_JH = C_oldname Then
                        LOC_Str_JSFS_Default_JH = C_newname
                    End If

                    ' Both defaults are written on every real rename, even when only one of them
                    ' changed, so each setting keeps its current value.
                    If write_gsxx_simp_para("默认的批发结算方式", LOC_Str_JSFS_Default_PF.ToString) = False Then
                        CNmain.Rollback()
                        LOC_Str_JSFS_Default_PF = Old_Default_PF
                        LOC_Str_JSFS_Default_JH = Old_Default_JH
                        Return False
                    End If

                    If write_gsxx_simp_para("默认的采购结算方式", LOC_Str_JSFS_Default_JH.ToString) = False Then
                        CNmain.Rollback()
                        LOC_Str_JSFS_Default_PF = Old_Default_PF
                        LOC_Str_JSFS_Default_JH = Old_Default_JH
                        Return False
                    End If


                    ' The list starts at index 1, so index 0 stays unused and x ends at 10. That
                    ' is the upper bound of the history loop.
                    ReDim Preserve table(100)

                    x = 0

                    x = x + 1
                    table(x) = "出入金记录"
                    x = x + 1
                    table(x) = "费用支出"
                    x = x + 1
                    table(x) = "付款单"
                    x = x + 1
                    table(x) = "进货待审核单总表"
                    x = x + 1
                    table(x) = "进货总表"
                    x = x + 1
                    table(x) = "零售总表"
                    x = x + 1
                    table(x) = "批发待审核单总表"
                    x = x + 1
                    table(x) = "批发总表"
                    x = x + 1
                    table(x) = "其它收入"
                    x = x + 1
                    table(x) = "收款单"

                    Jsfs_Old.Add(C_oldname) : Jsfs_New.Add(C_newname)
                End If
            Next

            ' The history records of every renamed method are first parked under a temporary name
            ' (~0, ~1, ...) and only then take the new name, so each record changes once.
            For k As Integer = 0 To 2 * Jsfs_Old.Count - 1
                ' With two renames A→B and B→A, n=2. Steps k=0,1 rename A to ~0 and B to ~1, and
                ' steps k=2,3 rename ~0 to B and ~1 to A. Without the park step, the second rename
                ' would also catch records just renamed by the first.
                If k < Jsfs_Old.Count Then
                    C_oldname = Jsfs_Old(k) : C_newname = "~" & k
                Else
                    C_oldname = "~" & (k - Jsfs_Old.Count) : C_newname = Jsfs_New(k - Jsfs_Old.Count)
                End If
                For t1 As Integer = 1 To x
                    Me.SqlStr = "update [" & table(t1) & "] set [结算方式]='" & C_newname.Replace("'", "''") & "' where [结算方式]='" & C_oldname.Replace("'", "''") & "'"
                    CNmain.RunSql(SqlStr.ToString)
                Next
            Next

            ' The opening balances are saved in the same transaction, so if they fail the name
            ' changes and the old balances are kept as they were.
            If QC_JE_Save() = False Then
                CNmain.Rollback()
                LOC_Str_JSFS_Default_PF = Old_Default_PF
                LOC_Str_JSFS_Default_JH = Old_Default_JH
                Return False
            End If
            CNmain.Commit()
            If Prompt_Falg = True Then
                MsgBox("信息已保存！", MsgBoxStyle.OkOnly)
            End If
            ' Reloads the cached settlement-method values only after the commit.
            Call SysVal_read("结算方式")
            Return True
        Catch ex As Exception
            CNmain.Rollback()
            LOC_Str_JSFS_Default_PF = Old_Default_PF
            LOC_Str_JSFS_Default_JH = Old_Default_JH
            MsgBox("保存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(Rd) Then
                Rd.Close()
            End If
            Me.Cursor = Cursors.Default
            ' Runs on success and on failure alike, so the grid always shows what the database now
            ' holds. Unsaved edits are discarded after a failed save.
            Call Load_jsfs_dgv()
        End Try
    End Function


    ''' <summary>
    ''' Runs inside _Save's open transaction. It returns True without writing when offline or when
    ''' opening-balance mode is off. It returns False after showing its own message, and the caller
    ''' then rolls back.
    ''' </summary>
    Private Function QC_JE_Save() As Boolean

        Me.Cursor = Cursors.WaitCursor

        Try
            '保存期初金额
            If Cur_OffLine_State_Flag = True Then
                Return True
            End If

            ' The flag is read again from the stored system setting rather than taken from the
            ' value the grid was loaded with.
            LOA_Int_qcjz_flag = OC_DbFiledVal_Ret_IntegetVal(Read_sysinfo_simp_para("期初建帐"))

            If LOA_Int_qcjz_flag = 0 Then
                Return True
            End If


            ' Opening balances are fully replaced. All earlier records of type Qcjz are deleted,
            ' and every stored amount is set to 0 before the grid amounts are written again.
            SqlStr = "delete * from 出入金记录 where 单据类型='" & YwDj_Type.Qcjz & "'"

            CNmain.RunSql(SqlStr)


            SqlStr = "update [结算方式] set [金额]=0"
            CNmain.RunSql(SqlStr)

            Dim Jsfs_name As String
            Dim Money As Decimal

            For t As Integer = 0 To DGV.Rows.Count - 1
                Jsfs_name = DGV.Rows(t).Cells("名称").Value.ToString

                ' A non-numeric or empty amount counts as 0, and such rows are skipped below.
                If IsNumeric(DGV.Rows(t).Cells("金额").Value) Then
                    Money = CDec(DGV.Rows(t).Cells("金额").Value)
                Else
                    Money = 0
                End If

                '　保存期初金额
                If Jsfs_name <> "" And Money <> 0 Then
                    ' Each non-zero amount becomes one 出入金记录 entry of type Qcjz, dated now and
                    ' tied to the current operator, store and terminal.
                    Dim DJ As New _DJStruct_Crjjr
                    DJ.DjType = YwDj_Type.Qcjz
                    DJ.DjType_djbh = ""
                    DJ.gh = OC_Curr_Gh
                    DJ.Hykh = ""
                    DJ.je = Money
                    DJ.StoreName = OC_Curr_StoreName
                    DJ.Jsfs = Jsfs_name
                    DJ.Rq = Now()
                    DJ.Ywy = ""
                    DJ.Bz = "结算方式-期初金额"
                    DJ.Jqbh = OC_Curr_jqbh

                    If Crjjr_Add(DJ) = False Then
                        MsgBox("保存期初金额失败！")
                        Return False
                    End If
                End If
            Next

            Return True

        Catch ex As Exception
            MsgBox("保存期初金额失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Function

    Private Sub BtnSet_Default_jsfs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet_Default_jsfs.Click


        ' Pending edits are saved silently first, so the default-selection form sees the saved
        ' list of methods. If that save fails, the form does not open.
        If _Save(False) = False Then
            Exit Sub
        End If

        Dim frm As New Frmlb_jsfs_set_default
        If frm Is Nothing OrElse frm.IsDisposed = True Then
            Exit Sub
        End If

        frm.ShowDialog()
        frm.Dispose()
    End Sub

End Class
