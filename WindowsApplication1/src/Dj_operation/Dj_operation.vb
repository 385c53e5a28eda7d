' Opens document forms for a given document number and deletes documents from their database
' tables, with one group of functions per document kind. The Look_DJ_ functions create a form,
' choose a work state from the document type or copy flag, show it and call its Load_Dj. The Djsh_
' functions reuse them to open a pending document minimized, call the form's Djsh and close the
' form again. The Del_DJ_ functions build one DELETE per table and document in the shared SqlStr
' builder and run it through CNmain.RunSql. Option Compare Text makes the string comparisons here,
' including Select Case on DJ_TYPE, case-insensitive.
Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

Namespace Dj_operation
Module Dj_operation
    ''' <summary>
    ''' Module-level builder shared by every Del_DJ_ function; each statement starts from a fresh
    ''' instance, so no text carries over between statements or calls.
    ''' </summary>
    Dim SqlStr As New Text.StringBuilder
    ''' <summary>
    ''' 盘点点审核函数
    ''' </summary>
    Public Function Djsh_Pd(ByVal Djbh As String) As String
        Dim frmtemp As frmkcpd
        ' Opens the document as a pending (YwDj_Type.Pd_ydd) form, minimized so it stays out of
        ' the way, and hands the form's own Djsh result back to the caller.
        frmtemp = Look_DJ_pd(Djbh, YwDj_Type.Pd_ydd, True)
        ' An empty return string is the only signal that the form could not be opened; Djsh is
        ' never reached in that case.
        If frmtemp Is Nothing Then
            Return ""
        End If
        Djsh_Pd = frmtemp.Djsh(Djbh)
        ' Close_Window_Prompt_Flag is cleared only around this Close call and is set back to True
        ' afterwards, whatever value it held before the call.
        Close_Window_Prompt_Flag = False
        frmtemp.Close()
        Close_Window_Prompt_Flag = True
    End Function
    ''' <summary>
    ''' Returns the shown, loaded form, or Nothing when the number is empty, the form is already
    ''' disposed after construction, or the form refuses the requested work state.
    ''' </summary>
    Public Function Look_DJ_pd(ByVal djbh As String, ByVal DJ_TYPE As String, Optional ByVal _Windowstate_Min_flag As Boolean = False) As frmkcpd
        Dim state As String
        Dim Can_Loadparent_windows_flag As Boolean

        ' An empty document number returns before any form is created, so nothing has to be
        ' disposed.
        If djbh = "" Then Return Nothing
        ' Only YwDj_Type.Pd_zsd opens in "查看"; every other value, including an unknown one, falls
        ' to "更改待审核单".
        Select Case DJ_TYPE
            Case YwDj_Type.Pd_zsd
                state = ("查看")
            Case Else
                state = ("更改待审核单")
        End Select

        Look_DJ_pd = New frmkcpd(True)
        ' Can_Loadparent_windows_flag starts False and becomes True only here, when the new form
        ' is Nothing or already disposed right after construction.
        If Look_DJ_pd Is Nothing OrElse Look_DJ_pd.IsDisposed Then
            Can_Loadparent_windows_flag = True
        End If
        If Can_Loadparent_windows_flag Then Return Nothing

        ' A form that rejects the state is disposed before Nothing is returned, so the caller
        ' never receives a half-set-up window.
        If Look_DJ_pd.Set_Window_Work_State(state) = False Then
            Look_DJ_pd.Dispose()
            Return Nothing
        End If
        ' Djsh_Pd passes True here, so the audit path runs on a minimized window.
        If _Windowstate_Min_flag Then
            Look_DJ_pd.WindowState = FormWindowState.Minimized
        End If

        '启动进度显示
        Look_DJ_pd.Show()
        Prompt_Proc_Disp("软件正在处理，请稍等。。。")

        ' The form is shown before Load_Dj runs, and the progress prompt stays up only while the
        ' document loads.
        Look_DJ_pd.Load_Dj(djbh, DJ_TYPE)
        Prompt_Proc_Close()
    End Function
    ''' <summary>
    ''' Deletes each listed document from its document table and, when Del_Operation_History_Flag is
    ''' True, from "单据操作历史" as well; returns True once every statement has run.
    ''' </summary>
    Public Function Del_DJ_pd(ByVal djbh() As String, ByVal DJ_TYPE As String, Del_Operation_History_Flag As Boolean) As Boolean
        Dim i As Integer, K As Integer
        Dim dj_lb As String()
        ' A zero-length array has upper bound -1, so an empty selection shows a message and
        ' deletes nothing.
        If djbh.GetUpperBound(0) = -1 Then
            MsgBox("请先选择一个单据！", vbInformation)
            Return False
        End If

        Try


            ReDim dj_lb(1)
            ' DJ_TYPE picks the table in slot 0: YwDj_Type.Pd_ydd gives "盘点待审核单" and
            ' YwDj_Type.Pd_zsd gives "盘点单"; slot 1 always holds the history table.
            Select Case DJ_TYPE
                Case YwDj_Type.Pd_ydd
                    dj_lb(0) = "盘点待审核单"

                Case YwDj_Type.Pd_zsd
                    dj_lb(0) = "盘点单"

            End Select

            dj_lb(1) = "单据操作历史"

            ' Outer loop over documents, inner loop over tables, so statements run document by
            ' document; with two numbers and the flag True that is four DELETE statements.
            For i = 0 To djbh.GetUpperBound(0)
                For K = 0 To dj_lb.GetUpperBound(0)
                    ' Skipping the history table through Continue For leaves only the document
                    ' table for each number when the flag is False.
                    If Del_Operation_History_Flag = False And dj_lb(K) = "单据操作历史" Then Continue For
                    SqlStr = New Text.StringBuilder
                    ' Single quotes in the number are doubled before it is placed in the literal;
                    ' for example B'2 becomes [单据编号]='B''2'.
                    SqlStr.Append("delete * from  [").Append(dj_lb(K)).Append("]  where [单据编号]='").Append(djbh(i).Replace("'", "''")).Append("'")
                    ' Each statement runs on its own; if one throws, the loop stops, the ones
                    ' already run are not undone here, and the Catch reports the error and returns
                    ' False.
                    CNmain.RunSql(SqlStr.ToString)
                Next
            Next
            Return True
        Catch Ex As Exception
            MsgBox("删除单据出错！" & vbCrLf & vbCrLf & Ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' 转仓点审核函数
    ''' </summary>
    Public Function Djsh_zc(ByVal Djbh As String) As String
        Dim frmtemp As frmkczc
        ' VB identifiers are case-insensitive, so Look_dj_zc here resolves to Look_DJ_zc below;
        ' the same holds for the other lower-case calls in this module.
        frmtemp = Look_dj_zc(Djbh, YwDj_Type.Zc_ydd, True)
        If frmtemp Is Nothing Then
            Return ""
        End If
        Djsh_zc = frmtemp.Djsh(Djbh)
        Close_Window_Prompt_Flag = False
        frmtemp.Close()
        Close_Window_Prompt_Flag = True
    End Function
    ''' <summary>
    ''' Same flow as Look_DJ_pd for the frmkczc form; only YwDj_Type.Zc_zsd opens in "查看".
    ''' </summary>
    Public Function Look_DJ_zc(ByVal djbh As String, ByVal DJ_TYPE As String, Optional ByVal _Windowstate_Min_flag As Boolean = False) As frmkczc
        Dim state As String
        Dim Can_Loadparent_windows_flag As Boolean

        If djbh = "" Then Return Nothing
        Select Case DJ_TYPE
            Case YwDj_Type.Zc_zsd
                state = ("查看")
            Case Else
                state = ("更改待审核单")
        End Select

        Look_DJ_zc = New frmkczc(True)
        If Look_DJ_zc Is Nothing OrElse Look_DJ_zc.IsDisposed Then
            Can_Loadparent_windows_flag = True
        End If
        If Can_Loadparent_windows_flag Then Return Nothing

        If Look_DJ_zc.Set_Window_Work_State(state) = False Then
            Look_DJ_zc.Dispose()
            Return Nothing
        End If
        If _Windowstate_Min_flag Then
            Look_DJ_zc.WindowState = FormWindowState.Minimized
        End If

        '启动进度显示
        Look_DJ_zc.Show()
        Prompt_Proc_Disp("软件正在处理，请稍等。。。")

        Look_DJ_zc.Load_Dj(djbh, DJ_TYPE)
        Prompt_Proc_Close()
    End Function
    ''' <summary>
    ''' Same delete loop as Del_DJ_pd, using "转仓待审核单" or "转仓单" for slot 0 according to DJ_TYPE.
    ''' </summary>
    Public Function Del_DJ_zc(ByVal djbh() As String, ByVal DJ_TYPE As String, Del_Operation_History_Flag As Boolean) As Boolean
        Dim i As Integer, K As Integer
        Dim dj_lb As String()
        If djbh.GetUpperBound(0) = -1 Then
            MsgBox("请先选择一个单据！", vbInformation)
            Return False
        End If


        ' Unlike Del_DJ_pd, the table list is filled before the Try, so only the statement loop is
        ' covered by the error message.
        ReDim dj_lb(1)
        Select Case DJ_TYPE
            Case YwDj_Type.Zc_ydd
                dj_lb(0) = "转仓待审核单"
            Case YwDj_Type.Zc_zsd
                dj_lb(0) = "转仓单"

        End Select

        dj_lb(1) = "单据操作历史"
        Try

            For i = 0 To djbh.GetUpperBound(0)
                For K = 0 To dj_lb.GetUpperBound(0)
                    If Del_Operation_History_Flag = False And dj_lb(K) = "单据操作历史" Then Continue For
                    SqlStr = New Text.StringBuilder
                    SqlStr.Append("delete * from  [").Append(dj_lb(K)).Append("]  where [单据编号]='").Append(djbh(i).Replace("'", "''")).Append("'")
                    CNmain.RunSql(SqlStr.ToString)
                Next
            Next
            Return True
        Catch Ex As Exception
            MsgBox("删除单据出错！" & vbCrLf & vbCrLf & Ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' 报损点审核函数
    ''' </summary>
    Public Function Djsh_bs(ByVal Djbh As String) As String
        Dim frmtemp As frmkcbs
        ' Opens a YwDj_Type.Bs_ydd document minimized and returns the frmkcbs form's Djsh result,
        ' or an empty string when no form opened.
        frmtemp = Look_dj_bs(Djbh, YwDj_Type.Bs_ydd, True)
        If frmtemp Is Nothing Then
            Return ""
        End If
        Djsh_bs = frmtemp.Djsh(Djbh)
        Close_Window_Prompt_Flag = False
        frmtemp.Close()
        Close_Window_Prompt_Flag = True
    End Function
    ''' <summary>
    ''' Same flow as Look_DJ_pd for frmkcbs; YwDj_Type.Bs_zsd opens in "查看", all other types in
    ''' "更改待审核单".
    ''' </summary>
    Public Function Look_DJ_bs(ByVal djbh As String, ByVal DJ_TYPE As String, Optional ByVal _Windowstate_Min_flag As Boolean = False) As frmkcbs
        Dim state As String
        Dim Can_Loadparent_windows_flag As Boolean

        If djbh = "" Then Return Nothing
        Select Case DJ_TYPE
            Case YwDj_Type.Bs_zsd
                state = ("查看")
            Case Else
                state = ("更改待审核单")
        End Select

        Look_DJ_bs = New frmkcbs(True)
        If Look_DJ_bs Is Nothing OrElse Look_DJ_bs.IsDisposed Then
            Can_Loadparent_windows_flag = True
        End If
        If Can_Loadparent_windows_flag Then Return Nothing

        If Look_DJ_bs.Set_Window_Work_State(state) = False Then
            Look_DJ_bs.Dispose()
            Return Nothing
        End If
        If _Windowstate_Min_flag Then
            Look_DJ_bs.WindowState = FormWindowState.Minimized
        End If

        '启动进度显示
        Look_DJ_bs.Show()
        Prompt_Proc_Disp("软件正在处理，请稍等。。。")

        Look_DJ_bs.Load_Dj(djbh, DJ_TYPE)
        Prompt_Proc_Close()
    End Function
    ''' <summary>
    ''' Deletes from "报损待审核单" or "报损单" according to DJ_TYPE, plus "单据操作历史" when the flag is set.
    ''' </summary>
    Public Function Del_DJ_bs(ByVal djbh() As String, ByVal DJ_TYPE As String, Del_Operation_History_Flag As Boolean) As Boolean
        Dim i As Integer, K As Integer
        Dim dj_lb As String()
        If djbh.GetUpperBound(0) = -1 Then
            MsgBox("请先选择一个单据！", vbInformation)
            Return False
        End If


        ReDim dj_lb(1)
        Select Case DJ_TYPE
            Case YwDj_Type.Bs_ydd
                dj_lb(0) = "报损待审核单"
            Case YwDj_Type.Bs_zsd
                dj_lb(0) = "报损单"

        End Select

        dj_lb(1) = "单据操作历史"
        Try

            For i = 0 To djbh.GetUpperBound(0)
                For K = 0 To dj_lb.GetUpperBound(0)
                    If Del_Operation_History_Flag = False And dj_lb(K) = "单据操作历史" Then Continue For
                    SqlStr = New Text.StringBuilder
                    SqlStr.Append("delete * from  [").Append(dj_lb(K)).Append("]  where [单据编号]='").Append(djbh(i).Replace("'", "''")).Append("'")
                    CNmain.RunSql(SqlStr.ToString)
                Next
            Next
            Return True
        Catch Ex As Exception
            MsgBox("删除单据出错！" & vbCrLf & vbCrLf & Ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' 报溢点审核函数
    ''' </summary>
    Public Function Djsh_by(ByVal Djbh As String) As String
        Dim frmtemp As frmkcby
        ' Opens a YwDj_Type.By_ydd document minimized and returns the frmkcby form's Djsh result,
        ' or an empty string when no form opened.
        frmtemp = Look_dj_by(Djbh, YwDj_Type.By_ydd, True)
        If frmtemp Is Nothing Then
            Return ""
        End If
        Djsh_by = frmtemp.Djsh(Djbh)
        Close_Window_Prompt_Flag = False
        frmtemp.Close()
        Close_Window_Prompt_Flag = True
    End Function
    ''' <summary>
    ''' Same flow as Look_DJ_pd for frmkcby; YwDj_Type.By_zsd opens in "查看".
    ''' </summary>
    Public Function Look_DJ_by(ByVal djbh As String, ByVal DJ_TYPE As String, Optional ByVal _Windowstate_Min_flag As Boolean = False) As frmkcby
        Dim state As String
        Dim Can_Loadparent_windows_flag As Boolean

        If djbh = "" Then Return Nothing
        Select Case DJ_TYPE
            Case YwDj_Type.By_zsd
                state = ("查看")
            Case Else
                state = ("更改待审核单")
        End Select

        Look_DJ_by = New frmkcby(True)
        If Look_DJ_by Is Nothing OrElse Look_DJ_by.IsDisposed Then
            Can_Loadparent_windows_flag = True
        End If
        If Can_Loadparent_windows_flag Then Return Nothing

        If Look_DJ_by.Set_Window_Work_State(state) = False Then
            Look_DJ_by.Dispose()
            Return Nothing
        End If
        If _Windowstate_Min_flag Then
            Look_DJ_by.WindowState = FormWindowState.Minimized
        End If

        '启动进度显示
        Look_DJ_by.Show()
        Prompt_Proc_Disp("软件正在处理，请稍等。。。")

        Look_DJ_by.Load_Dj(djbh, DJ_TYPE)
        Prompt_Proc_Close()
    End Function
    ''' <summary>
    ''' Deletes from "报溢待审核单" or "报溢单" according to DJ_TYPE, plus the history table when the flag is
    ''' set.
    ''' </summary>
    Public Function Del_DJ_by(ByVal djbh() As String, ByVal DJ_TYPE As String, Del_Operation_History_Flag As Boolean) As Boolean
        Dim i As Integer, K As Integer
        Dim dj_lb As String()
        If djbh.GetUpperBound(0) = -1 Then
            MsgBox("请先选择一个单据！", vbInformation)
            Return False
        End If


        ReDim dj_lb(1)
        Select Case DJ_TYPE
            Case YwDj_Type.By_ydd
                dj_lb(0) = "报溢待审核单"
            Case YwDj_Type.By_zsd
                dj_lb(0) = "报溢单"

        End Select

        dj_lb(1) = "单据操作历史"
        Try

            For i = 0 To djbh.GetUpperBound(0)
                For K = 0 To dj_lb.GetUpperBound(0)
                    If Del_Operation_History_Flag = False And dj_lb(K) = "单据操作历史" Then Continue For
                    SqlStr = New Text.StringBuilder
                    SqlStr.Append("delete * from  [").Append(dj_lb(K)).Append("]  where [单据编号]='").Append(djbh(i).Replace("'", "''")).Append("'")
                    CNmain.RunSql(SqlStr.ToString)
                Next
            Next
            Return True
        Catch Ex As Exception
            MsgBox("删除单据出错！" & vbCrLf & vbCrLf & Ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
    Public Function Djsh_Dd(ByVal Djbh As String) As String
        Dim frmtemp As frmkcdb
        ' Opens a YwDj_Type.Db_ydd document minimized through Look_DJ_Db and returns the frmkcdb
        ' form's Djsh result.
        frmtemp = Look_DJ_db(Djbh, YwDj_Type.Db_ydd, True)
        If frmtemp Is Nothing Then
            Return ""
        End If
        Djsh_Dd = frmtemp.Djsh(Djbh)
        Close_Window_Prompt_Flag = False
        frmtemp.Close()
        Close_Window_Prompt_Flag = True
    End Function
    ''' <summary>
    ''' Same flow as Look_DJ_pd for frmkcdb; YwDj_Type.Db_zsd opens in "查看".
    ''' </summary>
    Public Function Look_DJ_Db(ByVal djbh As String, ByVal DJ_TYPE As String, Optional ByVal _Windowstate_Min_flag As Boolean = False) As frmkcdb
        Dim state As String
        Dim Can_Loadparent_windows_flag As Boolean

        If djbh = "" Then Return Nothing
        Select Case DJ_TYPE
            Case YwDj_Type.Db_zsd
                state = ("查看")
            Case Else
                state = ("更改待审核单")
        End Select

        Look_DJ_Db = New frmkcdb(True)
        If Look_DJ_Db Is Nothing OrElse Look_DJ_Db.IsDisposed Then
            Can_Loadparent_windows_flag = True
        End If
        If Can_Loadparent_windows_flag Then Return Nothing

        If Look_DJ_Db.Set_Window_Work_State(state) = False Then
            Look_DJ_Db.Dispose()
            Return Nothing
        End If
        If _Windowstate_Min_flag Then
            Look_DJ_Db.WindowState = FormWindowState.Minimized
        End If

        '启动进度显示
        Look_DJ_Db.Show()
        Prompt_Proc_Disp("软件正在处理，请稍等。。。")

        Look_DJ_Db.Load_Dj(djbh, DJ_TYPE)
        Prompt_Proc_Close()
    End Function
    ''' <summary>
    ''' Deletes from "调拨待审核单" or "调拨单" according to DJ_TYPE, plus the history table when the flag is
    ''' set.
    ''' </summary>
    Public Function Del_DJ_Db(ByVal djbh() As String, ByVal DJ_TYPE As String, Del_Operation_History_Flag As Boolean) As Boolean
        Dim i As Integer, K As Integer
        Dim dj_lb As String()
        If djbh.GetUpperBound(0) = -1 Then
            MsgBox("请先选择一个单据！", vbInformation)
            Return False
        End If


        ReDim dj_lb(1)
        Select Case DJ_TYPE
            Case YwDj_Type.Db_ydd
                dj_lb(0) = "调拨待审核单"
            Case YwDj_Type.Db_zsd
                dj_lb(0) = "调拨单"

        End Select

        dj_lb(1) = "单据操作历史"
        Try

            For i = 0 To djbh.GetUpperBound(0)
                For K = 0 To dj_lb.GetUpperBound(0)
                    If Del_Operation_History_Flag = False And dj_lb(K) = "单据操作历史" Then Continue For
                    SqlStr = New Text.StringBuilder
                    SqlStr.Append("delete * from  [").Append(dj_lb(K)).Append("]  where [单据编号]='").Append(djbh(i).Replace("'", "''")).Append("'")
                    CNmain.RunSql(SqlStr.ToString)
                Next
            Next
            Return True
        Catch Ex As Exception
            MsgBox("删除单据出错！" & vbCrLf & vbCrLf & Ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Like the other Look_DJ_ functions, but Copy_Flag lets the loaded document be opened in "新增"
    ''' state, and the flag is passed on to Load_Dj.
    ''' </summary>
    Public Function Look_DJ_jh(ByVal djbh As String, ByVal DJ_TYPE As String, ByVal Copy_Flag As Boolean, Optional ByVal _Windowstate_Min_flag As Boolean = False) As Frmjh
        Dim state As String
        Dim Can_Loadparent_windows_flag As Boolean

        If djbh = "" Then Return Nothing

        If Copy_Flag = False Then
            ' Both YwDj_Type.Jh_zsd and YwDj_Type.Jh_cjtzd open read-only in "查看"; any other type
            ' opens in "更改待审核单".
            Select Case DJ_TYPE
                Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd
                    state = ("查看")
                Case Else
                    state = ("更改待审核单")
            End Select
        Else
            ' When copying, the document type is ignored for the state, so any document opens in
            ' "新增".
            state = ("新增")
        End If

        Look_DJ_jh = New Frmjh("", True)
        If Look_DJ_jh Is Nothing OrElse Look_DJ_jh.IsDisposed Then
            Can_Loadparent_windows_flag = True
        End If
        If Can_Loadparent_windows_flag Then Return Nothing

        ' This form's Set_Window_Work_State takes a second argument, passed as True here.
        If Look_DJ_jh.Set_Window_Work_State(state, True) = False Then
            Look_DJ_jh.Dispose()
            Return Nothing
        End If
        If _Windowstate_Min_flag Then
            Look_DJ_jh.WindowState = FormWindowState.Minimized
        End If

        '启动进度显示
        Look_DJ_jh.Show()
        Prompt_Proc_Disp("软件正在处理，请稍等。。。")
        ' Copy_Flag reaches Load_Dj as well, so the form itself decides how a copied document is
        ' filled in.
        Look_DJ_jh.Load_Dj(djbh, DJ_TYPE, Copy_Flag)
        Prompt_Proc_Close()
    End Function
    Public Function Djsh_jh(ByVal Djbh As String) As String
        Dim frmtemp As Frmjh
        ' Copy_Flag is False here, so the audit always uses "更改待审核单" state on a minimized window.
        frmtemp = Look_Dj_jh(Djbh, YwDj_Type.Jh_ydd, False, True)
        If frmtemp Is Nothing Then
            Return ""
        End If
        Djsh_jh = frmtemp.Djsh(Djbh)
        Close_Window_Prompt_Flag = False
        frmtemp.Close()
        Close_Window_Prompt_Flag = True
    End Function
    ''' <summary>
    ''' Deletes jh documents from a header table and a detail table (pending or final pair chosen by
    ''' DJ_TYPE), plus the history table when the flag is set.
    ''' </summary>
    Public Function Del_DJ_jh(ByVal djbh() As String, ByVal DJ_TYPE As String, Del_Operation_History_Flag As Boolean) As Boolean
        Dim i As Integer, K As Integer
        Dim dj_lb As String()
        If djbh.GetUpperBound(0) = -1 Then
            MsgBox("请先选择一个单据！", vbInformation)
            Return False
        End If

        Try


            ' Three slots: header table, detail table, history table.
            ReDim dj_lb(2)
            Select Case DJ_TYPE
                Case YwDj_Type.Jh_ydd
                    dj_lb(0) = "进货待审核单总表"
                    dj_lb(1) = "进货待审核单明细表"
                Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd
                    dj_lb(0) = "进货总表"
                    dj_lb(1) = "进货明细表"
            End Select

            dj_lb(2) = "单据操作历史"

            For i = 0 To djbh.GetUpperBound(0)
                For K = 0 To dj_lb.GetUpperBound(0)
                    If Del_Operation_History_Flag = False And dj_lb(K) = "单据操作历史" Then Continue For
                    SqlStr = New Text.StringBuilder
                    SqlStr.Append("delete * from  [").Append(dj_lb(K)).Append("]  where [单据编号]='").Append(djbh(i).Replace("'", "''")).Append("'")
                    CNmain.RunSql(SqlStr.ToString)
                    ' Sysrec_Add runs inside the inner loop, so one log entry is written per
                    ' statement run; with the history flag False each document is logged twice,
                    ' with it True three times.
                    Call Sysrec_Add(Now, OC_Curr_Gh, "删除单据-" & DJ_TYPE & ",单号:" & djbh(i))
                Next
            Next
            Return True
        Catch Ex As Exception
            MsgBox("删除单据出错！" & vbCrLf & vbCrLf & Ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 获取促销单据窗体
    ''' </summary>
    ''' <param name="Djbh">单据编号</param>
    ''' <param name="Copy_Flag">复制标志</param>
    Public Function Look_DJ_CX(ByVal Djbh As String, ByVal Copy_Flag As Boolean) As frmset_spcx_dj
        Dim state As String
        Dim Can_Loadparent_windows_flag As Boolean


        If Djbh = "" Then Return Nothing

        If Copy_Flag = False Then
            ' For an existing promotion document, the "商品促销_管理" right from OC_Check_Ygqx decides
            ' between "更改" and "查看".
            If OC_Check_Ygqx("商品促销_管理", False, "") Then
                state = ("更改")
            Else
                state = ("查看")
            End If
        Else
            state = ("新增")
        End If


        Look_DJ_CX = New frmset_spcx_dj
        If Look_DJ_CX Is Nothing OrElse Look_DJ_CX.IsDisposed Then
            Can_Loadparent_windows_flag = True
        End If
        If Can_Loadparent_windows_flag Then Return Nothing


        If Look_DJ_CX.Set_Window_Work_State(state) = False Then
            Look_DJ_CX.Dispose()
            Return Nothing
        End If
        ' Unlike most Look_DJ_ functions, the document is loaded before the form is shown, and
        ' without a progress prompt.
        Look_DJ_CX.Load_Dj(Djbh, Copy_Flag)
        ' ShowDialog is modal, so the form is returned only after the user closes it.
        Look_DJ_CX.ShowDialog()
        Return Look_DJ_CX
    End Function
    ''' <summary>
    ''' 删除促销单据
    ''' </summary>
    ''' <param name="Djbh">单据编号数组</param>
    Public Function Del_DJ_CX(ByVal Djbh() As String) As Boolean

        ' Deletes each promotion document from its header and detail tables; there is no history
        ' table option and no log entry.
        If Djbh.GetUpperBound(0) = -1 Then
            MsgBox("请先选择一个单据！", vbInformation)
            Return False
        End If

        Try
            ' For each number the header row is deleted before the detail rows, each with the same
            ' quote doubling.
            For i = 0 To Djbh.GetUpperBound(0)
                SqlStr = New Text.StringBuilder
                SqlStr.Append("delete * from  [").Append("商品促销单总表").Append("]  where [单据编号]='").Append(Djbh(i).Replace("'", "''")).Append("'")
                CNmain.RunSql(SqlStr.ToString)
                SqlStr = New Text.StringBuilder
                SqlStr.Append("delete * from  [").Append("商品促销单明细表").Append("]  where [单据编号]='").Append(Djbh(i).Replace("'", "''")).Append("'")
                CNmain.RunSql(SqlStr.ToString)
            Next
            Return True
        Catch Ex As Exception
            MsgBox("删除单据出错！" & vbCrLf & vbCrLf & Ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Opens the document in a frmfk form without setting a work state, loads it, then shows it
    ''' modally; the form is returned after the dialog closes.
    ''' </summary>
    Public Function Look_DJ_FKD(ByVal djbh As String) As frmfk

        If djbh = "" Then Return Nothing

        Look_DJ_FKD = New frmfk()
        If Look_DJ_FKD Is Nothing OrElse Look_DJ_FKD.IsDisposed Then
            Return Nothing
        End If

        Look_DJ_FKD.Load_Dj(djbh)
        Look_DJ_FKD.ShowDialog()
    End Function



    ''' <summary>
    ''' 批发点审核函数
    ''' </summary>
    Public Function Djsh_pf(ByVal Djbh As String) As String
        Dim frmtemp As frmpf
        ' Opens a YwDj_Type.Pf_ydd document minimized without copying, and returns the frmpf
        ' form's Djsh result, or an empty string when no form opened.
        frmtemp = Look_DJ_pf(Djbh, YwDj_Type.Pf_ydd, False, True)
        If frmtemp Is Nothing Then
            Return ""
        End If
        Djsh_pf = frmtemp.Djsh(Djbh)
        Close_Window_Prompt_Flag = False
        frmtemp.Close()
        Close_Window_Prompt_Flag = True
    End Function

    ''' <summary>
    ''' 获取批发单据窗体(可同时查看和更改待审核单查看的单据)
    ''' </summary>
    ''' <param name="djbh">单据编号</param>
    ''' <param name="DJ_TYPE">单据类型(待审核单据|审核单据等)</param>
    ''' <param name="Copy_Flag">获取此单据编号的窗体后复制到新增窗体中(需要窗体支持)</param>
    ''' <returns>返回批发单据窗体</returns>
    Public Function Look_DJ_pf(ByVal djbh As String, ByVal DJ_TYPE As String, ByVal Copy_Flag As Boolean, Optional ByVal _Windowstate_Min_flag As Boolean = False) As frmpf
        Dim state As String
        Dim Can_Loadparent_windows_flag As Boolean

        If djbh = "" Then Return Nothing

        ' Same state rules as Look_DJ_jh: YwDj_Type.Pf_zsd and YwDj_Type.pf_cjtzd open in "查看", a
        ' copy always opens in "新增".
        If Copy_Flag = False Then
            Select Case DJ_TYPE
                Case YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd
                    state = ("查看")
                Case Else
                    state = ("更改待审核单")
            End Select
        Else
            state = ("新增")
        End If

        Look_DJ_pf = New frmpf("", True)
        If Look_DJ_pf Is Nothing OrElse Look_DJ_pf.IsDisposed Then
            Can_Loadparent_windows_flag = True
        End If
        If Can_Loadparent_windows_flag Then Return Nothing

        ' Unlike Look_DJ_jh, only the state is passed here.
        If Look_DJ_pf.Set_Window_Work_State(state) = False Then
            Look_DJ_pf.Dispose()
            Return Nothing
        End If
        If _Windowstate_Min_flag Then
            Look_DJ_pf.WindowState = FormWindowState.Minimized
        End If

        '启动进度显示
        Look_DJ_pf.Show()
        Prompt_Proc_Disp("软件正在处理，请稍等。。。")
        Look_DJ_pf.Load_Dj(djbh, DJ_TYPE, Copy_Flag)
        Prompt_Proc_Close()
    End Function

    ''' <summary>
    ''' Deletes pf documents from the pending or final header and detail tables chosen by DJ_TYPE,
    ''' plus history when the flag is set, and logs every statement run through Sysrec_Add.
    ''' </summary>
    Public Function Del_DJ_pf(ByVal djbh() As String, ByVal DJ_TYPE As String, Del_Operation_History_Flag As Boolean) As Boolean
        Dim i As Integer, K As Integer
        Dim dj_lb As String()
        If djbh.GetUpperBound(0) = -1 Then
            MsgBox("请先选择一个单据！", vbInformation)
            Return False
        End If

        Try


            ReDim dj_lb(2)
            ' YwDj_Type.Pf_zsd and YwDj_Type.pf_cjtzd share the final tables; YwDj_Type.Pf_ydd
            ' uses the pending ones.
            Select Case DJ_TYPE
                Case YwDj_Type.Pf_ydd
                    dj_lb(0) = "批发待审核单总表"
                    dj_lb(1) = "批发待审核单明细表"
                Case YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd
                    dj_lb(0) = "批发总表"
                    dj_lb(1) = "批发明细表"
            End Select

            dj_lb(2) = "单据操作历史"

            For i = 0 To djbh.GetUpperBound(0)
                For K = 0 To dj_lb.GetUpperBound(0)
                    If Del_Operation_History_Flag = False And dj_lb(K) = "单据操作历史" Then Continue For
                    SqlStr = New Text.StringBuilder
                    SqlStr.Append("delete * from  [").Append(dj_lb(K)).Append("]  where [单据编号]='").Append(djbh(i).Replace("'", "''")).Append("'")
                    CNmain.RunSql(SqlStr.ToString)
                    ' One log line per table deleted, so two or three entries per document
                    ' depending on the history flag.
                    Call Sysrec_Add(Now, OC_Curr_Gh, "删除单据-" & DJ_TYPE & ",单号:" & djbh(i))
                Next
            Next
            Return True
        Catch Ex As Exception
            MsgBox("删除单据出错！" & vbCrLf & vbCrLf & Ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try


    End Function
    ''' <summary>
    ''' Shows a frmsk form without setting a work state and loads the document under the progress
    ''' prompt; the form stays open, non-modal, when the function returns.
    ''' </summary>
    Public Function Look_DJ_SKD(ByVal djbh As String) As frmsk
        If djbh = "" Then Return Nothing

        Look_DJ_SKD = New frmsk()
        If Look_DJ_SKD Is Nothing OrElse Look_DJ_SKD.IsDisposed Then
            Return Nothing
        End If
        Look_DJ_SKD.Show()
        Prompt_Proc_Disp("软件正在处理，请稍等。。。")
        Look_DJ_SKD.Load_Dj(djbh)
        Prompt_Proc_Close()

    End Function
    ''' <summary>
    ''' 获取其它收入单据窗体
    ''' </summary>
    ''' <param name="djbh">单据编号</param>
    ''' <param name="Lock_Flag">设置只读标记</param>
    Public Function Look_DJ_qtsr(ByVal djbh As String, ByVal Lock_Flag As Boolean) As frmqtsr
        ' Opens the form in "更改" state and loads the document; if Lock_Flag is True it switches to
        ' "查看" only after loading.
        If djbh = "" Then Return Nothing

        Look_DJ_qtsr = New frmqtsr(True)
        If Look_DJ_qtsr Is Nothing OrElse Look_DJ_qtsr.IsDisposed Then
            Return Nothing
        End If
        ' Nothing is loaded if the form refuses "更改"; the form is disposed and Nothing is
        ' returned.
        If Look_DJ_qtsr.Set_Window_Work_State("更改") = False Then
            Look_DJ_qtsr.Dispose()
            Return Nothing
        End If
        Look_DJ_qtsr.Show()
        Prompt_Proc_Disp("软件正在处理，请稍等。。。")
        Look_DJ_qtsr.Load_Dj(djbh)
        Prompt_Proc_Close()
        ' The result of this second state change is not checked; the form is returned either way.
        If Lock_Flag Then
            Look_DJ_qtsr.Set_Window_Work_State("查看")
        End If

    End Function

    ''' <summary>
    ''' Same sequence as Look_DJ_qtsr for frmfyzc: opened in "更改", loaded, then switched to "查看"
    ''' when Lock_Flag is set.
    ''' </summary>
    Public Function Look_DJ_fyzc(ByVal djbh As String, ByVal Lock_Flag As Boolean) As frmfyzc
        If djbh = "" Then Return Nothing

        Look_DJ_fyzc = New frmfyzc(True)
        If Look_DJ_fyzc Is Nothing OrElse Look_DJ_fyzc.IsDisposed Then
            Return Nothing
        End If
        ' A form that refuses "更改" is disposed before anything is loaded.
        If Look_DJ_fyzc.Set_Window_Work_State("更改") = False Then
            Look_DJ_fyzc.Dispose()
            Return Nothing
        End If
        Look_DJ_fyzc.Show()
        Prompt_Proc_Disp("软件正在处理，请稍等。。。")
        Look_DJ_fyzc.Load_Dj(djbh)
        Prompt_Proc_Close()
        If Lock_Flag Then
            Look_DJ_fyzc.Set_Window_Work_State("查看")
        End If

    End Function



    ''' <summary>
    ''' 获取流水单窗体
    ''' </summary>
    Public Function Look_DJ_LSD(ByVal djbh As String) As Frmqt_dj_info
        ' Only the empty-number check guards this path; the form is loaded before the modal
        ' ShowDialog and returned once it closes.
        If djbh = "" Then Return Nothing

        Look_DJ_LSD = New Frmqt_dj_info()
        Look_DJ_LSD.Load_Dj(djbh)

        Look_DJ_LSD.ShowDialog()
    End Function


    ''' <summary>
    ''' Shows a Frmfk_yf form and then loads the document, with no work state and no progress
    ''' prompt; it returns without waiting for the window to close.
    ''' </summary>
    Public Function Look_DJ_yfd(ByVal djbh As String) As Frmfk_yf


        If djbh = "" Then Return Nothing

        Look_DJ_yfd = New Frmfk_yf()
        If Look_DJ_yfd Is Nothing OrElse Look_DJ_yfd.IsDisposed Then
            Return Nothing
        End If
        Look_DJ_yfd.Show()
        Look_DJ_yfd.Load_Dj(djbh)
    End Function


    ''' <summary>
    ''' Same as Look_DJ_yfd for a frmsk_ys form: shown first, then loaded, with no state or progress
    ''' prompt.
    ''' </summary>
    Public Function Look_DJ_ysd(ByVal djbh As String) As frmsk_ys


        If djbh = "" Then Return Nothing

        Look_DJ_ysd = New frmsk_ys()
        If Look_DJ_ysd Is Nothing OrElse Look_DJ_ysd.IsDisposed Then
            Return Nothing
        End If
        Look_DJ_ysd.Show()
        Look_DJ_ysd.Load_Dj(djbh)
    End Function

End Module
End Namespace
