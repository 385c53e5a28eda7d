' Archives or deletes business documents whose date falls between the two date pickers, for each
' document category the user has ticked. The delete button checks the selection, asks for
' confirmation, and wraps Del_Dj in a transaction on CNmain. The move path in 移出单据 first copies a
' template database file to a new timestamped file. It then copies every matching row into that
' file with Table_Copy_To_MdbFN and calls Del_Dj to remove the same rows, all inside one
' transaction. Both paths read the same date pickers and the customer and supplier pickers, and
' they share the Strsql field as scratch space.
Option Compare Text
Imports System.IO
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx
Imports WindowsApplication1.MyVal
Public Class frmMoveORDel_DJ
    ''' <summary>
    ''' Scratch buffer for the SQL text being built; every block overwrites it from scratch before
    ''' use, so no value carries over between blocks or between Del_Dj and 移出单据.
    ''' </summary>
    Dim Strsql As String

    ''' <summary>
    ''' The form is gated on the "系统设置" permission; when the check fails the constructor closes the
    ''' form and returns before any further setup.
    ''' </summary>
    Sub New()
        InitializeComponent()
        SetIcon(Me)
        '检查是否有权限
        If Not Mdl_相关函数_员工.OC_Check_Ygqx("系统设置", True, "") Then
            Me.Close()
            Exit Sub
        End If
    End Sub
    Private Sub frmMoveORDel_DJ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Clear_val()
    End Sub
    ''' <summary>
    ''' Prepares the customer picker and the supplier picker, hiding their add/look buttons so that
    ''' here they only select an existing number for filtering.
    ''' </summary>
    Private Sub Clear_val()
        Call Uc_kh1.Fill_Val(False, chkjhd)
        Uc_kh1.btnkh_add_look.Visible = False
        Call Uc_Gys1.Fill_Val(False, btndel)
        Uc_Gys1.btngys_add_look.Visible = False
    End Sub
    ''' <summary>
    ''' Returns True when at least one of the eleven category checkboxes is ticked, otherwise warns
    ''' and returns False; the date range itself is not validated here.
    ''' </summary>
    Private Function Check_ok() As Boolean

        Dim boolExist As Boolean = False
        '至少要勾选一个
        If chklsd.Checked = True Then boolExist = True
        If chkcrj.Checked = True Then boolExist = True
        If chkqtsr.Checked = True Then boolExist = True
        If chkfyzc.Checked = True Then boolExist = True
        If chkkcpd.Checked = True Then boolExist = True
        If chkkczc.Checked = True Then boolExist = True
        If chkkcbs.Checked = True Then boolExist = True
        If chkkcby.Checked = True Then boolExist = True
        If chkpfd.Checked = True Then boolExist = True
        If chkdb.Checked = True Then boolExist = True
        If chkjhd.Checked = True Then boolExist = True

        If boolExist = False Then
            MessageBox.Show("请选择项目！")
            Return False
        End If


        Return True
    End Function
    ''' <summary>
    ''' The Boolean result of 移出单据 is not used; that method reports success or failure to the user
    ''' itself.
    ''' </summary>
    Private Sub btnmove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnmove.Click

        Call 移出单据()

    End Sub
    Private Sub btndel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndel.Click
        If Check_ok() = False Then Exit Sub

        ' Chr(13) & Chr(10) puts the warning on a second line; answering No aborts before any
        ' transaction is opened.
        If MessageBox.Show("您现在确认要把这些单据删除了吗？" & Chr(13) & Chr(10) & "删除后是不可以恢复了", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Del_Dj catches its own exceptions and returns False, so any failure partway through the
        ' deletes rolls back every category deleted so far.
        CNmain.BeginTransaction()
        If Del_Dj(True) = True Then
            CNmain.Commit()
        Else
            CNmain.Rollback()
        End If

    End Sub


    ''' <summary>
    ''' Deletes, for each ticked category, the rows whose [日期] lies between DTPrq1 and DTPrq2
    ''' inclusive (SQL BETWEEN). It neither begins nor commits a transaction, so the caller must do
    ''' both. Prompt_Flag True is used for a standalone delete, which writes the log entry and shows
    ''' the completion message. False is used when 移出单据 calls it, because that method logs and
    ''' reports itself. On any exception it shows the error, even when Prompt_Flag is False, and
    ''' returns False.
    ''' </summary>
    Private Function Del_Dj(ByVal Prompt_Flag As Boolean) As Boolean
        Try
            If chklsd.Checked = True Then
                Strsql = "select 单据编号 from 零售总表 "
                ' Each date is formatted with OC_format_DateTime and wrapped in the same ###
                ' markers, the pattern used by every query in this form.
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                ' Detail rows are deleted first, through a subquery on the header table. If the
                ' headers were removed first, the subquery would find no document numbers and the
                ' details would be left behind.
                Strsql = "delete * from 零售明细表 where 单据编号 in (" & Strsql & ")"
                CNmain.RunSql(Strsql)

                Strsql = "delete * from 零售总表 "
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                CNmain.RunSql(Strsql)

            End If

            If chkcrj.Checked = True Then
                Strsql = "delete * from 出入金记录 "
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                CNmain.RunSql(Strsql)
            End If

            If chkqtsr.Checked = True Then
                Strsql = "delete * from 其它收入 "
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                CNmain.RunSql(Strsql)
            End If


            If chkfyzc.Checked = True Then
                Strsql = "delete * from 费用支出 "
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                CNmain.RunSql(Strsql)
            End If

            If chkkcpd.Checked = True Then
                Strsql = "delete * from 盘点单 "
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                CNmain.RunSql(Strsql)
            End If

            If chkkczc.Checked = True Then
                Strsql = "delete * from 转仓单 "
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                CNmain.RunSql(Strsql)
            End If

            If chkkcbs.Checked = True Then
                Strsql = "delete * from 报损单 "
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                CNmain.RunSql(Strsql)
            End If

            If chkkcby.Checked = True Then
                Strsql = "delete * from 报溢单 "
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                CNmain.RunSql(Strsql)
            End If

            If chkdb.Checked = True Then
                Strsql = "delete * from 调拨单 "
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                CNmain.RunSql(Strsql)
            End If

            If chkpfd.Checked = True Then

                Strsql = "select 单据编号 from 批发总表 "
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                ' The customer filter applies only to wholesale documents; an empty number from
                ' the picker means all customers. Single quotes are doubled so a quote in the
                ' number stays part of the literal.
                If Uc_kh1.GetBh() <> "" Then
                    Strsql = Strsql & " and [客户编号]='" & Replace(Uc_kh1.GetBh(), "'", "''") & "'"
                End If
                ' The subquery carries the same date and customer filter as the header delete
                ' below, so only details belonging to the headers about to be removed are deleted.
                Strsql = "delete * from 批发明细表 where 单据编号 in (" & Strsql & ")"
                CNmain.RunSql(Strsql)

                Strsql = "delete * from 批发总表 "
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                If Uc_kh1.GetBh() <> "" Then
                    Strsql = Strsql & " and [客户编号]='" & Replace(Uc_kh1.GetBh(), "'", "''") & "'"
                End If
                CNmain.RunSql(Strsql)

            End If

            If chkjhd.Checked = True Then
                Strsql = "select 单据编号 from 进货总表 "
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                ' Same pattern for purchases, filtered by supplier number instead of customer
                ' number; empty means all suppliers.
                If Uc_Gys1.GetBh() <> "" Then
                    Strsql = Strsql & " and [供应商编号]='" & Replace(Uc_Gys1.GetBh(), "'", "''") & "'"
                End If
                Strsql = "delete * from 进货明细表 where 单据编号 in (" & Strsql & ")"
                CNmain.RunSql(Strsql)

                Strsql = "delete * from 进货总表 "
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                If Uc_Gys1.GetBh() <> "" Then
                    Strsql = Strsql & " and [供应商编号]='" & Replace(Uc_Gys1.GetBh(), "'", "''") & "'"
                End If
                CNmain.RunSql(Strsql)
            End If


            ' Only a standalone delete logs and announces completion; inside a move, 移出单据 writes
            ' its own log entry after commit.
            If Prompt_Flag = True Then
                Cursor = Cursors.Default
                ' The log entry records the current time, OC_Curr_Gh and the range as the pickers'
                ' default ToString text, not OC_format_DateTime.
                Sysrec_Add(Now(), OC_Curr_Gh, "删除单据，起始:" & DTPrq1.Value.ToString _
                            & "  终止:" & DTPrq2.Value.ToString())
                MessageBox.Show("删除操作完成！")
            End If

            Return True
        Catch ex As Exception
            ' The cursor is reset here because a caller may have set the wait cursor before
            ' calling.
            Cursor = Cursors.Default
            MessageBox.Show("操作失败!" & Chr(13) & Chr(10) & ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Exports the selected documents to a new database file and then deletes them from the main
    ''' database, returning True only when both steps commit.
    ''' </summary>
    Private Function 移出单据() As Boolean

        If Check_ok() = False Then Return False

        If MessageBox.Show("您现在确认要把这些单据移出，并存放为一个文件吗？" & Chr(13) & Chr(10) & "移出生成的文件，可以在示例系统里移回", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            Return False
        End If

        ' The name ends in a fourteen-digit yyyyMMddHHmmss stamp, so two moves in the same second
        ' target the same path, and the Copy below overwrites it.
        Dim Desfile As String = Get_Output_Path() & "\移出单据_" & Now.ToString("yyyyMMddHHmmss") & ".mdb"

        Try
            ' The template file Main_Mdb_EMP_Filename must sit in the startup folder; it becomes
            ' the empty target database the rows are copied into.
            If System.IO.File.Exists(Application.StartupPath & "\" & Main_Mdb_EMP_Filename) = False Then
                MessageBox.Show("在软件路径 " & Application.StartupPath & " 里缺少 " & Main_Mdb_EMP_Filename & " 文件！")
                Return False
            End If
            System.IO.File.Copy(Application.StartupPath & "\" & Main_Mdb_EMP_Filename, Desfile, True)
        Catch ex As Exception
            MessageBox.Show("生成文件失败！" & Chr(13) & Chr(10) & ex.Message)
            Return False
        End Try

        Try
            Me.Cursor = Cursors.WaitCursor
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            ' The transaction begins only after the file copy succeeds. A rollback undoes database
            ' changes only, so the copied file stays in the output folder.
            CNmain.BeginTransaction()

            If chklsd.Checked = True Then
                Strsql = "select 单据编号 from 零售总表 "
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                ' Details are copied before headers, with the same subquery filter Del_Dj uses, so
                ' the file receives exactly the rows that will later be deleted.
                Strsql = "select * from 零售明细表 where 单据编号 in (" & Strsql & ")"
                If Table_Copy_To_MdbFN(CNmain, Desfile, Strsql, "零售明细表") = False Then GoTo TodoRollback

                Strsql = "select * from 零售总表 "
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                If Table_Copy_To_MdbFN(CNmain, Desfile, Strsql, "零售总表") = False Then GoTo TodoRollback
            End If

            If chkcrj.Checked = True Then
                Strsql = "select * from 出入金记录 "
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                If Table_Copy_To_MdbFN(CNmain, Desfile, Strsql, "出入金记录") = False Then GoTo TodoRollback
            End If

            If chkqtsr.Checked = True Then
                Strsql = "select * from 其它收入 "
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                If Table_Copy_To_MdbFN(CNmain, Desfile, Strsql, "其它收入") = False Then GoTo TodoRollback
            End If


            If chkfyzc.Checked = True Then
                Strsql = "select * from 费用支出 "
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                If Table_Copy_To_MdbFN(CNmain, Desfile, Strsql, "费用支出") = False Then GoTo TodoRollback
            End If

            If chkkcpd.Checked = True Then
                Strsql = "select * from 盘点单 "
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                If Table_Copy_To_MdbFN(CNmain, Desfile, Strsql, "盘点单") = False Then GoTo TodoRollback
            End If

            If chkkczc.Checked = True Then
                Strsql = "select * from 转仓单 "
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                If Table_Copy_To_MdbFN(CNmain, Desfile, Strsql, "转仓单") = False Then GoTo TodoRollback
            End If

            If chkkcbs.Checked = True Then
                Strsql = "select * from 报损单 "
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                If Table_Copy_To_MdbFN(CNmain, Desfile, Strsql, "报损单") = False Then GoTo TodoRollback
            End If

            If chkkcby.Checked = True Then
                Strsql = "select * from 报溢单 "
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                If Table_Copy_To_MdbFN(CNmain, Desfile, Strsql, "报溢单") = False Then GoTo TodoRollback
            End If


            If chkdb.Checked = True Then
                Strsql = "select * from 调拨单 "
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                If Table_Copy_To_MdbFN(CNmain, Desfile, Strsql, "调拨单") = False Then GoTo TodoRollback
            End If

            ' The customer filter here must stay identical to the one in Del_Dj. Otherwise the
            ' rows deleted would differ from the rows copied into the file.
            If chkpfd.Checked = True Then
                Strsql = "select 单据编号 from 批发总表 "
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                If Uc_kh1.GetBh() <> "" Then
                    Strsql = Strsql & " and [客户编号]='" & Replace(Uc_kh1.GetBh(), "'", "''") & "'"
                End If
                Strsql = "select * from 批发明细表 where 单据编号 in (" & Strsql & ")"
                If Table_Copy_To_MdbFN(CNmain, Desfile, Strsql, "批发明细表") = False Then GoTo TodoRollback

                Strsql = "select * from 批发总表 "
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                If Uc_kh1.GetBh() <> "" Then
                    Strsql = Strsql & " and [客户编号]='" & Replace(Uc_kh1.GetBh(), "'", "''") & "'"
                End If
                If Table_Copy_To_MdbFN(CNmain, Desfile, Strsql, "批发总表") = False Then GoTo TodoRollback
            End If

            ' Purchase documents follow the wholesale pattern with the supplier filter; changes
            ' must be mirrored in Del_Dj.
            If chkjhd.Checked = True Then
                Strsql = "select 单据编号 from 进货总表 "
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                If Uc_Gys1.GetBh() <> "" Then
                    Strsql = Strsql & " and [供应商编号]='" & Replace(Uc_Gys1.GetBh(), "'", "''") & "'"
                End If
                Strsql = "select * from 进货明细表 where 单据编号 in (" & Strsql & ")"
                If Table_Copy_To_MdbFN(CNmain, Desfile, Strsql, "进货明细表") = False Then GoTo TodoRollback

                Strsql = "select * from 进货总表 "
                Strsql = Strsql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                If Uc_Gys1.GetBh() <> "" Then
                    Strsql = Strsql & " and [供应商编号]='" & Replace(Uc_Gys1.GetBh(), "'", "''") & "'"
                End If
                If Table_Copy_To_MdbFN(CNmain, Desfile, Strsql, "进货总表") = False Then GoTo TodoRollback
            End If

            ' Deletion runs inside the same transaction as the copy, with Prompt_Flag False so
            ' only one completion message appears. If it fails, Del_Dj has already shown its error
            ' and the jump rolls everything back.
            If Del_Dj(False) = False Then GoTo TodoRollback
            ' Commit happens only after every copy and every delete has succeeded, so the main
            ' database never loses rows that were not exported.
            CNmain.Commit()

            Sysrec_Add(Now(), OC_Curr_Gh, "移出单据，起始:" & DTPrq1.Value.ToString _
                             & "  终止:" & DTPrq2.Value.ToString())
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
            MessageBox.Show("移出操作完成！" & Chr(13) & Chr(10) & "文件名:" & Chr(13) & Chr(10) & Desfile)

            Return True

        Catch ex As Exception
            ' Any exception from the copy helpers or the deletes undoes the whole transaction.
            CNmain.Rollback()
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
            MessageBox.Show("操作失败!" & Chr(13) & Chr(10) & ex.Message)
            Return False
        End Try

        Exit Function

' Reached only by GoTo from inside the Try; it restores the cursor, rolls back and closes the
' progress prompt without showing a message of its own.
TodoRollback:
        Me.Cursor = Cursors.Default
        CNmain.Rollback()
        Prompt_Proc_Close()
        Return False
    End Function


    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        ' Setting DialogResult to Cancel closes the form when it is shown modally.
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
