' Lets the user choose an existing document number for the business type set through Set_DjType,
' by typing it, stepping to the previous number with the up button or F2, or picking it in a find
' window for that type. On confirm, the matching Read_Dj_* function looks the number up first in
' the formal table and then in the pending-approval table. Read_Sqlrd_rec then copies each line
' into the shared IN_* arrays, with IN_Rec_num holding the last filled index. Set_DjType must be
' set before the form is shown, since every button branches on DjType, and the caller should read
' the arrays only after DialogResult OK. Option Compare Text makes the string comparisons here
' case-insensitive, including Select Case on DjType.
Option Compare Text
Imports WindowsApplication1.MyInData
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal

Public Class frmselect_djbh
    ''' <summary>
    ''' Query text for the Read_Dj_* functions; each gives it a fresh builder before every query, so
    ''' text from an earlier query never carries over. Get_Up_Djbh builds its query in a local
    ''' string instead.
    ''' </summary>
    Dim SqlStr As New System.Text.StringBuilder

    ''' <summary>
    ''' Business type set through Set_DjType; it picks the title, the find window and the tables
    ''' read. While it stays empty no Select Case branch matches, so confirming ends in the
    ''' import-failure message.
    ''' </summary>
    Dim DjType As String = ""
    Dim Djbh As String
    '窗口初始化数据
    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Starts with no imported rows, so confirming without a successful read fails the
        ' IN_Rec_num check in BtnOk_Click.
        IN_Rec_num = -1
    End Sub
    Private Sub btnup_djbh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnup_djbh.Click
        Dim Djbh As String

        ' An empty result means there is no earlier document or a failure was already reported, so
        ' the box keeps its current number.
        Djbh = Get_Up_Djbh()
        If Djbh <> "" Then Txtdjbh.Text = Djbh
    End Sub
    ''' <summary>
    ''' Returns the nearest number below the one in the box for the current type and store, by
    ''' sorting descending and taking the first row. For example, with PD0003, PD0004 and PD0006
    ''' stored and PD0005 typed, it returns PD0004. The comparison is on text, so the order is the
    ''' database's string order, not numeric order.
    ''' </summary>
    Private Function Get_Up_Djbh() As String
        Dim rd As OleDb.OleDbDataReader = Nothing
        Dim SqlStr As String

        Try
            ' Quotes in the type, the store name and the typed number are doubled so they stay
            ' inside the SQL string literals.
            SqlStr = "select top 1 单据编号 from 库存动态表 where 业务='" & Replace(DjType, "'", "''") & "' and 门店名称='" & Replace(OC_Curr_StoreName, "'", "''") & "'"
            ' Without a typed number no upper bound is added, so the first press lands on the
            ' highest number for this type and store.
            If Txtdjbh.Text <> "" Then
                SqlStr = SqlStr & " and 单据编号 < '" & Replace(Txtdjbh.Text, "'", "''") & "'"
            End If
            SqlStr = SqlStr & " order by 单据编号 desc "

            CNmain.RunSql(SqlStr, rd)
            ' With no earlier document the message is shown, and the empty string tells the caller
            ' to leave the box alone.
            If rd.HasRows = False Then
                MessageBox.Show("不能找到上一笔单据！")
                Return ""
            End If
            rd.Read()
            ' The field is read late-bound and converted to the String return type.
            Return rd!单据编号
        Catch ex As Exception
            MessageBox.Show("取得上一笔单据失败！" & vbCrLf & ex.Message)
            Return ""
        Finally
            ' Runs on every exit, including the early returns, so the reader is closed whether or
            ' not a row was found.
            If Not IsNothing(rd) Then rd.Close()
        End Try
    End Function
    '过程键盘事件
    Private Sub frmselect_djbh_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '单击“打开”按钮或按“F2”(当“打开”按钮可用时才有效)
        Select Case e.KeyCode
            Case Keys.F2
                ' F2 runs the previous-number step, not the find window, yet it is allowed only
                ' while the find button is both visible and enabled.
                If BtnSelect_djbh.Visible And BtnSelect_djbh.Enabled = True Then Me.btnup_djbh_Click(Me, Nothing)
        End Select
    End Sub
    ''' <summary>
    ''' Setting the type also sets the window title and copies it to LBmain. Types not listed leave
    ''' the title as it was, and only the retail types relabel the OK button.
    ''' </summary>
    Property Set_DjType() As String
        Get
            Return DjType
        End Get
        Set(ByVal value As String)
            DjType = value

            Select Case DjType
                Case YwDj_Type.Jh_ydd, YwDj_Type.Jh_zsd
                    Me.Text = "从进货单导入数据"
                Case YwDj_Type.Pf_ydd, YwDj_Type.Pf_zsd
                    Me.Text = "从批发单导入数据"
                Case YwDj_Type.Pd_ydd, YwDj_Type.Pd_zsd
                    Me.Text = "从盘点单导入数据"
                Case YwDj_Type.Bs_ydd, YwDj_Type.Bs_zsd
                    Me.Text = "从报损单导入数据"
                Case YwDj_Type.By_ydd, YwDj_Type.By_zsd
                    Me.Text = "从报溢单导入数据"
                Case YwDj_Type.Db_ydd, YwDj_Type.Db_zsd
                    Me.Text = "从调拨单导入数据"
                Case YwDj_Type.Zc_ydd, YwDj_Type.Zc_zsd
                    Me.Text = "从转仓单导入数据"
                Case YwDj_Type.Lsd, YwDj_Type.Lsthd
                    Me.Text = "选择要退货的零售单"
                    Me.BtnOk.Text = "&Y 确认"
            End Select
            Me.LBmain.Text = Me.Text
        End Set
    End Property
    ''' <summary>
    ''' Validates the number and dispatches to the reader for the type. It then decides success from
    ''' IN_Rec_num and ignores the reader's Boolean result.
    ''' </summary>
    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        '非空检查
        If Txtdjbh.Text.Trim = "" Then
            MsgBox("请先录入单据编号！")
            Exit Sub
        End If

        ' The formal and pending variants of each type share one reader, because every reader
        ' tries both tables itself.
        Select Case DjType
            Case YwDj_Type.Pd_zsd, YwDj_Type.Pd_ydd
                Call Read_Dj_pd(Txtdjbh.Text)
            Case YwDj_Type.Zc_zsd, YwDj_Type.Zc_ydd
                Call Read_Dj_zc(Txtdjbh.Text)
            Case YwDj_Type.Bs_zsd, YwDj_Type.Bs_ydd
                Call Read_Dj_Bs(Txtdjbh.Text)
            Case YwDj_Type.By_zsd, YwDj_Type.By_ydd
                Call Read_Dj_By(Txtdjbh.Text)
            Case YwDj_Type.Db_zsd, YwDj_Type.Db_ydd
                Call Read_Dj_Db(Txtdjbh.Text)
            Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_ydd
                Call Read_Dj_Jh(Txtdjbh.Text)
            Case YwDj_Type.Pf_zsd, YwDj_Type.Pf_ydd
                Call Read_Dj_Pf(Txtdjbh.Text)
            ' Both retail types are checked against the retail-sale document type, so a return
            ' must also name an existing sale.
            Case YwDj_Type.Lsd, YwDj_Type.Lsthd
                '检查单据编号是否正确
                If Check_Djbh_Exist_Flag(YwDj_Type.Lsd, Txtdjbh.Text) = False Then
                    MessageBox.Show("单据编号不存在！")
                    Exit Sub
                End If
                '零售单退货窗口只选择商品，无须读取单据
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Exit Sub
        End Select

        ' Each reader resets IN_Rec_num to -1 first, so -1 here means neither table had lines for
        ' the number or the read failed.
        If IN_Rec_num = -1 Then
            MsgBox("导入失改，不能读取到记录！")
            Exit Sub
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub
    '读报损单
    Private Function Read_Dj_Bs(ByVal Djbh As String) As Boolean
        '一、实始化相关变量
        IN_Rec_num = -1
        ' Wait cursor for the duration of both queries; the Finally block restores it on every
        ' exit.
        Me.Cursor = Cursors.WaitCursor

        Dim rd As OleDb.OleDbDataReader = Nothing
        Try
            Me.SqlStr = New System.Text.StringBuilder

            'a.  先读取单据,分正式单
            Me.SqlStr.Append("select [商品编号],颜色,尺码,[报损数量] as [数量] from [报损单] where [单据编号]='").Append(Replace(Djbh, "'", "''")).Append("'")
            ' The quantity column is aliased to 数量 so Read_Sqlrd_rec can read every document type
            ' through the same field name.
            CNmain.RunSql(Me.SqlStr.ToString, rd)
            If rd.HasRows = True Then
                ' The formal table wins: when it has lines, the pending table is never queried,
                ' and the type code passed marks the rows as formal.
                Call Read_Sqlrd_rec(rd, YwDj_Type.Bs_zsd)
                Return True
            End If

            '。再待审核单
            Me.SqlStr = New System.Text.StringBuilder
            ' Reached only when the formal table had no lines for this number; the same number is
            ' then looked up among pending-approval documents.
            Me.SqlStr.Append("select [商品编号],颜色,尺码,[报损数量] as [数量] from [报损待审核单] where [单据编号]='").Append(Replace(Djbh, "'", "''")).Append("'")
            CNmain.RunSql(Me.SqlStr.ToString, rd)
            If rd.HasRows = True Then
                Call Read_Sqlrd_rec(rd, YwDj_Type.Bs_ydd)
                Return True
            End If

            ' Neither table has the number, so IN_Rec_num is still -1, which BtnOk_Click reports
            ' as a failed import.
            Return False

        Catch ex As Exception
            MsgBox("读取单据记录出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            ' Closes the reader, puts the cursor back and closes the prompt window on success,
            ' not-found and error alike.
            If Not IsNothing(rd) Then rd.Close()
            '恢复正常光标
            Me.Cursor = Cursors.Default
            '关闭提示窗
            Call Prompt_Proc_Close()
        End Try
    End Function
    '读报溢单
    Private Function Read_Dj_By(ByVal Djbh As String) As Boolean
        '一、实始化相关变量
        IN_Rec_num = -1
        ' Same two-step lookup as Read_Dj_Bs, on the 报溢 tables with 报溢数量 aliased to 数量.
        Me.Cursor = Cursors.WaitCursor
        Dim rd As OleDb.OleDbDataReader = Nothing
        Try
            Me.SqlStr = New System.Text.StringBuilder

            'a.  先读取单据,分正式单
            Me.SqlStr.Append("select [商品编号],颜色,尺码,[报溢数量] as [数量] from [报溢单] where [单据编号]='").Append(Replace(Djbh, "'", "''")).Append("'")
            CNmain.RunSql(Me.SqlStr.ToString, rd)
            If rd.HasRows = True Then
                Call Read_Sqlrd_rec(rd, YwDj_Type.By_zsd)
                Return True
            End If

            '。再待审核单
            Me.SqlStr = New System.Text.StringBuilder
            Me.SqlStr.Append("select [商品编号],颜色,尺码,[报溢数量] as [数量] from [报溢待审核单] where [单据编号]='").Append(Replace(Djbh, "'", "''")).Append("'")
            CNmain.RunSql(Me.SqlStr.ToString, rd)
            If rd.HasRows = True Then
                Call Read_Sqlrd_rec(rd, YwDj_Type.By_ydd)
                Return True
            End If

            Return False

        Catch ex As Exception
            MsgBox("读取单据记录出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(rd) Then rd.Close()
            '恢复正常光标
            Me.Cursor = Cursors.Default
            '关闭提示窗
            Call Prompt_Proc_Close()
        End Try
    End Function
    '读调拨单
    Private Function Read_Dj_Db(ByVal Djbh As String) As Boolean
        '一、实始化相关变量
        IN_Rec_num = -1
        ' Same two-step lookup as Read_Dj_Bs, on the 调拨 tables with 调拨数量 aliased to 数量.
        Me.Cursor = Cursors.WaitCursor
        Dim rd As OleDb.OleDbDataReader = Nothing
        Try
            Me.SqlStr = New System.Text.StringBuilder

            'a.  先读取单据,分正式单
            Me.SqlStr.Append("select [商品编号],颜色,尺码,[调拨数量] as [数量] from [调拨单] where [单据编号]='").Append(Replace(Djbh, "'", "''")).Append("'")
            CNmain.RunSql(Me.SqlStr.ToString, rd)
            If rd.HasRows = True Then
                Call Read_Sqlrd_rec(rd, YwDj_Type.Db_zsd)
                Return True
            End If

            '。再待审核单
            Me.SqlStr = New System.Text.StringBuilder
            Me.SqlStr.Append("select [商品编号],颜色,尺码,[调拨数量] as [数量] from [调拨待审核单] where [单据编号]='").Append(Replace(Djbh, "'", "''")).Append("'")
            CNmain.RunSql(Me.SqlStr.ToString, rd)
            If rd.HasRows = True Then
                Call Read_Sqlrd_rec(rd, YwDj_Type.Db_ydd)
                Return True
            End If

            Return False

        Catch ex As Exception
            MsgBox("读取单据记录出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(rd) Then rd.Close()
            '恢复正常光标
            Me.Cursor = Cursors.Default
            '关闭提示窗
            Call Prompt_Proc_Close()
        End Try
    End Function
    '读取盘点单
    Private Function Read_Dj_pd(ByVal Djbh As String) As Boolean
        '一、实始化相关变量
        IN_Rec_num = -1
        ' Same two-step lookup as Read_Dj_Bs, on the 盘点 tables with 盘点数量 aliased to 数量.
        Me.Cursor = Cursors.WaitCursor
        Dim rd As OleDb.OleDbDataReader = Nothing
        Try
            Me.SqlStr = New System.Text.StringBuilder

            'a.  先读取单据,分正式单
            Me.SqlStr.Append("select [商品编号],颜色,尺码,[盘点数量] as [数量] from [盘点单] where [单据编号]='").Append(Replace(Djbh, "'", "''")).Append("'")
            CNmain.RunSql(Me.SqlStr.ToString, rd)
            If rd.HasRows = True Then
                Call Read_Sqlrd_rec(rd, YwDj_Type.Pd_zsd)
                Return True
            End If

            '。再待审核单
            Me.SqlStr = New System.Text.StringBuilder
            Me.SqlStr.Append("select [商品编号],颜色,尺码,[盘点数量] as [数量] from [盘点待审核单] where [单据编号]='").Append(Replace(Djbh, "'", "''")).Append("'")
            CNmain.RunSql(Me.SqlStr.ToString, rd)
            If rd.HasRows = True Then
                Call Read_Sqlrd_rec(rd, YwDj_Type.Pd_ydd)
                Return True
            End If

            Return False

        Catch ex As Exception
            MsgBox("读取单据记录出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(rd) Then rd.Close()
            '恢复正常光标
            Me.Cursor = Cursors.Default
            '关闭提示窗
            Call Prompt_Proc_Close()
        End Try
    End Function
    '读转仓单
    Private Function Read_Dj_zc(ByVal Djbh As String) As Boolean
        '一、实始化相关变量
        IN_Rec_num = -1
        Me.Cursor = Cursors.WaitCursor
        Dim rd As OleDb.OleDbDataReader = Nothing
        Try
            Me.SqlStr = New System.Text.StringBuilder

            'a.  先读取单据,分正式单
            Me.SqlStr.Append("select [商品编号],颜色,尺码,[数量] as [数量] from [转仓单] where [单据编号]='").Append(Replace(Djbh, "'", "''")).Append("'")
            CNmain.RunSql(Me.SqlStr.ToString, rd)
            If rd.HasRows = True Then
                Call Read_Sqlrd_rec(rd, YwDj_Type.Zc_zsd)
                Return True
            End If

            '。再待审核单
            Me.SqlStr = New System.Text.StringBuilder
            ' These tables already name the column 数量, so the alias only keeps the query in the
            ' same shape as the others.
            Me.SqlStr.Append("select [商品编号],颜色,尺码,[数量] as [数量] from [转仓待审核单] where [单据编号]='").Append(Replace(Djbh, "'", "''")).Append("'")
            CNmain.RunSql(Me.SqlStr.ToString, rd)
            If rd.HasRows = True Then
                Call Read_Sqlrd_rec(rd, YwDj_Type.Zc_ydd)
                Return True
            End If

            Return False

        Catch ex As Exception
            MsgBox("读取单据记录出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(rd) Then rd.Close()
            '恢复正常光标
            Me.Cursor = Cursors.Default
            '关闭提示窗
            Call Prompt_Proc_Close()
        End Try
    End Function
    '读进货单
    Private Function Read_Dj_Jh(ByVal Djbh As String) As Boolean
        '一、实始化相关变量
        IN_Rec_num = -1
        Me.Cursor = Cursors.WaitCursor
        Dim rd As OleDb.OleDbDataReader = Nothing
        Try
            ' These detail tables also hold 单价 and 折扣. Read_Sqlrd_rec reads those two fields for
            ' the purchase and wholesale type codes, so these queries must keep selecting them.
            Me.SqlStr = New System.Text.StringBuilder
            'a.  先读取单据,分正式单
            Me.SqlStr.Append("select 商品编号,颜色,尺码, 数量,单价,折扣 from 进货明细表  where 单据编号='").Append(Replace(Djbh, "'", "''")).Append("'")

            CNmain.RunSql(Me.SqlStr.ToString, rd)
            If rd.HasRows = True Then
                Call Read_Sqlrd_rec(rd, YwDj_Type.Jh_zsd)
                Return True
            End If

            '。再待审核单
            Me.SqlStr = New System.Text.StringBuilder
            Me.SqlStr.Append("select 商品编号,颜色,尺码, 数量,单价,折扣 from 进货待审核单明细表 where 单据编号='").Append(Replace(Djbh, "'", "''")).Append("'")
            CNmain.RunSql(Me.SqlStr.ToString, rd)
            If rd.HasRows = True Then
                Call Read_Sqlrd_rec(rd, YwDj_Type.Jh_ydd)
                Return True
            End If

            Return False

        Catch ex As Exception
            MsgBox("读取单据记录出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(rd) Then rd.Close()
            '恢复正常光标
            Me.Cursor = Cursors.Default
            '关闭提示窗
            Call Prompt_Proc_Close()
        End Try


    End Function
    '读批发单
    Private Function Read_Dj_Pf(ByVal Djbh As String) As Boolean
        '一、实始化相关变量
        IN_Rec_num = -1
        Me.Cursor = Cursors.WaitCursor
        Dim rd As OleDb.OleDbDataReader = Nothing
        Try
            ' Same as Read_Dj_Jh but on the wholesale detail tables; price and discount are
            ' selected for the same reason.
            Me.SqlStr = New System.Text.StringBuilder
            'a.  先读取单据,分正式单
            Me.SqlStr.Append("select 商品编号,颜色,尺码, 数量,单价,折扣 from 批发明细表 where 单据编号='").Append(Replace(Djbh, "'", "''")).Append("'")

            CNmain.RunSql(Me.SqlStr.ToString, rd)
            If rd.HasRows = True Then
                Call Read_Sqlrd_rec(rd, YwDj_Type.Pf_zsd)
                Return True
            End If

            '。再待审核单
            Me.SqlStr = New System.Text.StringBuilder
            Me.SqlStr.Append("select 商品编号,颜色,尺码, 数量,单价,折扣 from 批发待审核单明细表 where 单据编号='").Append(Replace(Djbh, "'", "''")).Append("'")
            CNmain.RunSql(Me.SqlStr.ToString, rd)
            If rd.HasRows = True Then
                Call Read_Sqlrd_rec(rd, YwDj_Type.Pf_ydd)
                Return True
            End If

            Return False

        Catch ex As Exception
            MsgBox("读取单据记录出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(rd) Then rd.Close()
            '恢复正常光标
            Me.Cursor = Cursors.Default
            '关闭提示窗
            Call Prompt_Proc_Close()
        End Try
    End Function
    '从读取SQL接的数据集过程
    Private Sub Read_Sqlrd_rec(ByRef Sqlrd As OleDb.OleDbDataReader, ByVal DjType As String)
        ' Rebuilds the arrays from index 0, and IN_Rec_num ends as the last filled index, one less
        ' than the row count. With three rows it goes -1, 0, 1, 2, and every IN_* array ends with
        ' length 3.
        IN_Rec_num = -1
        ' The reader is consumed to its end here; the callers only close it afterwards.
        While Sqlrd.Read()
            IN_Rec_num = IN_Rec_num + 1
            ' Each array is resized to the new index before it is written. An array left longer by
            ' an earlier import is cut back, so all six arrays stay the same length and row i in
            ' each describes the same line.
            ReDim Preserve IN_spbh(IN_Rec_num)
            IN_spbh(IN_Rec_num) = Sqlrd!商品编号
            ReDim Preserve IN_ys(IN_Rec_num)
            IN_ys(IN_Rec_num) = Sqlrd!颜色
            ReDim Preserve IN_cm(IN_Rec_num)
            IN_cm(IN_Rec_num) = Sqlrd!尺码

            '取数量
            ReDim Preserve IN_SL(IN_Rec_num)
            ' Quantity goes through OC_DbFiledVal_Ret_DecimalVal, as do price and discount below,
            ' rather than being assigned from the field directly.
            IN_SL(IN_Rec_num) = OC_DbFiledVal_Ret_DecimalVal(Sqlrd!数量)

            ' This parameter shadows the form's DjType field, so the branch follows the type code
            ' the reader passed in.
            Select Case DjType
                Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_ydd, YwDj_Type.Pf_zsd, YwDj_Type.Pf_ydd
                    '进货，批发的单价，折扣
                    ReDim Preserve IN_DJ(IN_Rec_num)
                    IN_DJ(IN_Rec_num) = OC_DbFiledVal_Ret_DecimalVal(Sqlrd!单价)
                    ReDim Preserve IN_ZK(IN_Rec_num)
                    IN_ZK(IN_Rec_num) = OC_DbFiledVal_Ret_DecimalVal(Sqlrd!折扣)
                Case Else
                    '其它单据
                    '读取单价
                    ReDim Preserve IN_DJ(IN_Rec_num)
                    ' Document types without price or discount still get an entry at this index,
                    ' filled with Con_NotVal, so IN_DJ and IN_ZK stay aligned with the other
                    ' arrays.
                    IN_DJ(IN_Rec_num) = Con_NotVal

                    ReDim Preserve IN_ZK(IN_Rec_num)
                    IN_ZK(IN_Rec_num) = Con_NotVal
            End Select
        End While
    End Sub
    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        ' Clears the row count so the caller does not treat arrays left from an earlier import as
        ' this dialog's result.
        IN_Rec_num = -1
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub BtnSelect_djbh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_djbh.Click
        Dim FrmChild As frmqt_find
        Dim lsdForm As FrmKcpd_Find
        Dim zc As frmkczc_find
        Dim Jh As Frmjh_Find
        Dim bs As frmkcbs_Find
        Dim by As frmkcby_Find
        Dim db As frmkcdb_find

        ' Opens the find window that matches the type; each is used the same way and disposed
        ' afterwards. Types not listed do nothing.
        Select Case DjType
            Case YwDj_Type.Lsd, YwDj_Type.Lsthd
                FrmChild = New frmqt_find
                '窗体非空检查
                If FrmChild Is Nothing OrElse FrmChild.IsDisposed Then Return

                ' Single-select mode; even so, only element 0 of Select_djbh is taken.
                FrmChild.Set_Window_Work_State("单选")
                ' GetUpperBound(0) >= 0 means at least one number was selected, and AndAlso skips
                ' that check when the window did not return OK.
                If FrmChild.ShowDialog = Windows.Forms.DialogResult.OK AndAlso FrmChild.Select_djbh.GetUpperBound(0) >= 0 Then
                    Me.Txtdjbh.Text = FrmChild.Select_djbh(0)
                End If

                FrmChild.Dispose()
            Case YwDj_Type.Pd_zsd, YwDj_Type.Pd_ydd
                lsdForm = New FrmKcpd_Find
                '窗体非空检查
                If lsdForm Is Nothing OrElse lsdForm.IsDisposed Then Return

                lsdForm.Set_Window_Work_State("单选")
                If lsdForm.ShowDialog = Windows.Forms.DialogResult.OK AndAlso lsdForm.Select_djbh.GetUpperBound(0) >= 0 Then
                    Me.Txtdjbh.Text = lsdForm.Select_djbh(0)
                End If

                lsdForm.Dispose()
            Case YwDj_Type.Zc_zsd, YwDj_Type.Zc_ydd
                zc = New frmkczc_find
                '窗体非空检查
                If zc Is Nothing OrElse zc.IsDisposed Then Return
                zc.Set_Window_Work_State("单选")
                If zc.ShowDialog = Windows.Forms.DialogResult.OK AndAlso zc.Select_djbh.GetUpperBound(0) >= 0 Then
                    Me.Txtdjbh.Text = zc.Select_djbh(0)
                End If
                zc.Dispose()
            Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_ydd
                Jh = New Frmjh_Find
                '窗体非空检查
                If Jh Is Nothing OrElse Jh.IsDisposed Then Return
                Jh.Set_Window_Work_State("单选")
                If Jh.ShowDialog = Windows.Forms.DialogResult.OK AndAlso Jh.Select_djbh.GetUpperBound(0) >= 0 Then
                    Me.Txtdjbh.Text = Jh.Select_djbh(0)
                End If
                Jh.Dispose()
            Case YwDj_Type.Bs_zsd, YwDj_Type.Bs_ydd
                bs = New frmkcbs_Find
                '窗体非空检查
                If bs Is Nothing OrElse bs.IsDisposed Then Return
                bs.Set_Window_Work_State("单选")
                If bs.ShowDialog = Windows.Forms.DialogResult.OK AndAlso bs.Select_djbh.GetUpperBound(0) >= 0 Then
                    Me.Txtdjbh.Text = bs.Select_djbh(0)
                End If
                bs.Dispose()
            Case YwDj_Type.By_zsd, YwDj_Type.By_ydd
                by = New frmkcby_Find
                '窗体非空检查
                If by Is Nothing OrElse by.IsDisposed Then Return
                by.Set_Window_Work_State("单选")
                If by.ShowDialog = Windows.Forms.DialogResult.OK AndAlso by.Select_djbh.GetUpperBound(0) >= 0 Then
                    Me.Txtdjbh.Text = by.Select_djbh(0)
                End If
                by.Dispose()
            Case YwDj_Type.Db_zsd, YwDj_Type.Db_ydd
                db = New frmkcdb_find
                '窗体非空检查
                If db Is Nothing OrElse db.IsDisposed Then Return
                db.Set_Window_Work_State("单选")
                If db.ShowDialog = Windows.Forms.DialogResult.OK AndAlso db.Select_djbh.GetUpperBound(0) >= 0 Then
                    Me.Txtdjbh.Text = db.Select_djbh(0)
                End If
                db.Dispose()
        End Select
    End Sub
    Private Sub Txtdjbh_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txtdjbh.KeyDown
        ' Enter only moves focus to the OK button; the user still has to press it to import.
        If e.KeyCode = Keys.Enter Then Me.BtnOk.Focus()
    End Sub
    ''' <summary>
    ''' SetIcon is called only after InitializeComponent has built the form's controls.
    ''' </summary>
    Public Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Call SetIcon(Me)
    End Sub
End Class
