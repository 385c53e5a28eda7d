' Handles the menu and toolbar actions of a stock-count form and checks a saved count against
' current stock. Context menus open at the cursor, grid rows can be shown or hidden by their
' gain/loss quantity, and several actions open search, history and flag-clearing forms. Products
' reach the grid through Add_row from the selector form, the code box, or a bulk import of
' uncounted products, all read from the shared Ret_Input_Val array. Check_kc loads a document's
' lines into the shared Check_Kcsl_* arrays and has Class_SP test them for negative stock. Option
' Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Imports WindowsApplication1.Mdl_全局变量
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.Mdl_数据库相关
Imports WindowsApplication1.Mdl_单据打开_删除

Partial Public Class frmkcpd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the document has rows and SPKC_Check_FKC passes. A missing document
    ''' or any exception shows a message box and returns False.
    ''' </summary>
    Private Function Check_kc(ByVal djbh As String, ByVal Work_Type As String) As Boolean
        Dim dr0 As OleDb.OleDbDataReader = Nothing
        Dim ck As String
        Dim kcsl As Integer
        ck = ""
        kcsl = 0

        Try
            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select 商品编号,颜色,尺码,仓库,盈亏数量,作废  from [盘点单] ")
            ' Single quotes in the number are doubled so the value stays inside the SQL literal,
            ' e.g. A'1 becomes 'A''1'.
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString, dr0)
            If dr0.HasRows = False Then
                MsgBox("单据不存在！")
                Return False
            End If

            ' Shrinking to one element drops data from an earlier call. The loop then grows each
            ' array by one per row, so three rows leave an upper bound of 2.
            ReDim Check_Kcsl_SPBH(0)
            ReDim Check_Kcsl_Ys(0)
            ReDim Check_Kcsl_Cm(0)
            ReDim Check_Kcsl_SL(0)
            kcsl = 0
            Do While dr0.Read = True
                ' ck is overwritten on every row, so the warehouse passed to the check is the one
                ' on the last row read.
                ck = CStr(dr0.Item("仓库"))
                ReDim Preserve Check_Kcsl_SPBH(kcsl)
                ReDim Preserve Check_Kcsl_Ys(kcsl)
                ReDim Preserve Check_Kcsl_Cm(kcsl)
                ReDim Preserve Check_Kcsl_SL(kcsl)
                Check_Kcsl_SPBH(kcsl) = CStr(dr0.Item("商品编号"))
                Check_Kcsl_Ys(kcsl) = CStr(dr0.Item("颜色"))
                Check_Kcsl_Cm(kcsl) = CStr(dr0.Item("尺码"))
                ' A DBNull in any of these fields makes the conversion throw, which ends in the
                ' Catch and returns False.
                Check_Kcsl_SL(kcsl) = CDec(dr0.Item("盈亏数量"))
                kcsl = kcsl + 1
            Loop

            ' For this work type every line's gain/loss is negated before the check, so a line
            ' with +5 is tested as -5.
            If Work_Type = "作废" Then
                For i = 0 To kcsl - 1
                    Check_Kcsl_SL(i) = Check_Kcsl_SL(i) * (-1)
                Next
            End If

            Dim spobj As New Class_SP
            ' The four arrays are parallel: index i in each describes the same document line.
            If spobj.SPKC_Check_FKC(Check_Kcsl_SPBH, Check_Kcsl_Ys, Check_Kcsl_Cm, Check_Kcsl_SL, ck) = False Then
                Return False
            End If

            Return True
        Catch ex As Exception
            MsgBox("单据检测负库存失败！" & vbCrLf & vbCrLf & ex.Message, 16)
            Return False
        Finally
            ' Runs on every exit path, including the early return when the document is missing.
            If IsNothing(dr0) = False Then dr0.Close()
        End Try

    End Function
    Private Sub BtnLook_Click(sender As System.Object, e As System.EventArgs) Handles BtnLook.Click
        Me.ContextMenuStrip_Look.Show(MousePosition.X, MousePosition.Y)
    End Sub
    Private Sub 查找历史单据ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        Dim myFrm As FrmKcpd_Find
        myFrm = New FrmKcpd_Find
        If myFrm Is Nothing OrElse myFrm.IsDisposed = True Then
            Exit Sub
        End If
        myFrm.Show()
        Exit Sub
    End Sub
    Private Sub 查看本单的操作记录ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        ' Pd_ydd is chosen only when the Save button is both enabled and visible; otherwise the
        ' history is looked up as Pd_zsd.
        Look_Dj_Operation_History(IIf(Me.BtnSave.Enabled = True And Me.BtnSave.Visible = True, YwDj_Type.Pd_ydd, YwDj_Type.Pd_zsd), Me.Txtdjbh.Text)
    End Sub
    Private Sub BtnHelp_Click(sender As System.Object, e As System.EventArgs) Handles BtnHelp.Click
        Show_Help("仓库管理")
    End Sub
    Private Sub btnTool_Click(sender As System.Object, e As System.EventArgs) Handles btnTool.Click
        Me.ContextMenuStrip_tool.Show(MousePosition.X, MousePosition.Y)
    End Sub
    Private Sub 显示所有行ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 显示所有行ToolStripMenuItem.Click
        Dim row As DataGridViewRow
        For Each row In Me.DGV.Rows
            row.Visible = True
        Next
    End Sub
    Private Sub 只显示有盈亏的行ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 只显示有盈亏的行ToolStripMenuItem.Click
        ' Binding is suspended because a bound DataGridView will not hide the row at the
        ' CurrencyManager's current position.
        Dim cm As CurrencyManager = CType(Me.BindingContext(Me.DGV.DataSource), CurrencyManager)
        cm.SuspendBinding()
        Dim row As DataGridViewRow
        For Each row In Me.DGV.Rows
            ' Rows whose gain/loss is zero are hidden and all others shown, so a previous filter
            ' is fully replaced.
            If row.Cells("盈亏数量").Value <> 0 Then
                row.Visible = True
            Else
                row.Visible = False
            End If
        Next
        cm.ResumeBinding()
    End Sub
    Private Sub 清除商品的盘点标记ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 清除商品的盘点标记ToolStripMenuItem.Click
        Dim myfrm As frmkcpd_cls_pd_flag
        myfrm = New frmkcpd_cls_pd_flag()
        If myfrm Is Nothing OrElse myfrm.IsDisposed = True Then
            Exit Sub
        End If
        ' Shown modally, then disposed once it closes.
        myfrm.ShowDialog()
        myfrm.Dispose()
    End Sub
    Private Sub 导入当前仓库中未被盘点过的商品并置数量为0ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 导入当前仓库中未被盘点过的商品并置数量为0ToolStripMenuItem.Click
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim myfrm As frmselect_sp = Nothing
        Try
            If Me.cmbck.Text = "" Then
                MessageBox.Show("请先选择盘点的仓库！")
                Me.cmbck.Focus()
                Exit Sub
            End If

            If MessageBox.Show("您确认要导入当前仓库中所有未被盘点过的商品吗？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            myfrm = New frmselect_sp(YwDj_Type.Pd_zsd, Me.cmbck.Text)
            If myfrm Is Nothing OrElse myfrm.IsDisposed = True Then
                Exit Sub
            End If

            ' The selector is driven without being shown: the state filter and a quantity of 0 are
            ' set, then Find_sp runs the search directly.
            myfrm.cmbpdstate.Text = "未盘点过的商品"
            myfrm.txtsl.Text = "0"
            myfrm.Find_sp()

            ' Rec_num of -1 signals that nothing was found; otherwise the matches are read from
            ' Ret_Input_Val.
            If (myfrm.Rec_num = -1) Then
                MessageBox.Show("没能找到未盘点过的商品，商品已全部盘点！")
                Exit Sub
            End If
            For i = LBound(Ret_Input_Val) To UBound(Ret_Input_Val)
                Dim ret As New _Ret_Input_Val
                ret.spbh = Ret_Input_Val(i).spbh
                ret.Ys = Ret_Input_Val(i).Ys
                ret.Cm = Ret_Input_Val(i).Cm
                ' Quantity is forced to 0 so each uncounted product is recorded as counted with
                ' none on hand.
                ret.sl = 0
                ret.Bz = ""
                Call Add_row(ret, False)
            Next
        Catch ex As Exception
            MessageBox.Show("导入未被盘点过商品失败！" & vbCrLf & ex.Message)
        Finally
            If IsNothing(dr) = False Then dr.Close()
            ' The selector is never shown here, so it is disposed on every path, including errors.
            If IsNothing(myfrm) = False Then myfrm.Dispose()
        End Try
    End Sub
    Private Sub DGV_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles DGV.MouseUp
        ' Only a right-button release opens the product menu.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Me.ContextMenuStrip_sp.Show(MousePosition.X, MousePosition.Y)
        End If
    End Sub
    Private Sub 复制商品编号ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 查看商品ToolStripMenuItem.Click, 复制商品编号ToolStripMenuItem.Click, 复制条形码ToolStripMenuItem.Click, 复制商品名称ToolStripMenuItem.Click
        Dim Opr_Type As String = ""
        ' One handler serves four menu items; the clicked item's Name picks the operation passed
        ' to DGV_Mouse_Right.
        Select Case CType(sender, ToolStripMenuItem).Name
            Case 查看商品ToolStripMenuItem.Name
                Opr_Type = "查看商品"
            Case 复制商品编号ToolStripMenuItem.Name
                Opr_Type = "复制商品编号"
            Case 复制商品名称ToolStripMenuItem.Name
                Opr_Type = "复制商品名称"
            Case 复制条形码ToolStripMenuItem.Name
                Opr_Type = "复制条形码"
        End Select
        Call DGV_Mouse_Right(Me.DGV, Opr_Type)

    End Sub
    Private Sub 批量导入商品ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 批量导入商品ToolStripMenuItem.Click
        If Me.cmbck.Text = "" Then
            MessageBox.Show("请先选择盘点的仓库！")
            Me.cmbck.Focus()
            Exit Sub
        End If
        Dim frm As New frmselect_sp(YwDj_Type.Pd_zsd, Me.cmbck.Text)
        If frm Is Nothing OrElse frm.IsDisposed = True Then
            Exit Sub
        End If
        ' Rows are added only when the dialog returns OK and Rec_num is not -1. Unlike the
        ' uncounted import, the quantities entered in the selector are kept.
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Disposed before the early exit, because the Dispose at the end would be skipped.
            If frm.Rec_num = -1 Then frm.Dispose() : Exit Sub
            For i = LBound(Ret_Input_Val) To UBound(Ret_Input_Val)
                Dim ret As New _Ret_Input_Val
                ret.spbh = Ret_Input_Val(i).spbh
                ret.Ys = Ret_Input_Val(i).Ys
                ret.Cm = Ret_Input_Val(i).Cm
                ret.sl = Ret_Input_Val(i).sl
                ret.Bz = ""
                Call Add_row(ret, False)
            Next
        End If
        frm.Dispose()
    End Sub
    Private Sub 查看上一张单据ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 查看上一张单据ToolStripMenuItem.Click
        ' Look_dj_UpORDown moves relative to the number currently in Txtdjbh; "up" and "down" pick
        ' the direction.
        Look_dj_UpORDown(YwDj_Type.Pd_zsd, Me.Txtdjbh.Text, "up")
    End Sub
    Private Sub 查看下一张单据ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 查看下一张单据ToolStripMenuItem.Click
        Look_dj_UpORDown(YwDj_Type.Pd_zsd, Me.Txtdjbh.Text, "down")
    End Sub
    Private Sub btnFind_dj_Click(sender As System.Object, e As System.EventArgs) Handles btnFind_dj.Click
        Dim myFrm As FrmKcpd_Find
        myFrm = New FrmKcpd_Find
        If myFrm Is Nothing OrElse myFrm.IsDisposed = True Then
            Exit Sub
        End If
        myFrm.Show()
        Exit Sub
    End Sub
#Region "查找商品过程中的单元格的鼠标和按键事件"
    Private Sub TxtSpbh_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtSpbh.KeyDown
        ' The empty branch ignores every key except Enter, and Enter with an empty box does
        ' nothing.
        If e.KeyCode <> Keys.Enter Then
        ElseIf Me.TxtSpbh.Text = "" Then
            Exit Sub
        Else
            ' Matches from a like-search on the typed code are added as grid rows. A Nothing
            ' result adds none.
            Dim ret() As _Ret_Input_Val = Spbh_TxtKeyDown(YwDj_Type.Pd_zsd, "", "表格", "多选", "增加", "like", Me.TxtSpbh.Text, Me.cmbck.Text, False, False, True, True, False)
            If IsNothing(ret) = False Then
                For i = 0 To ret.GetUpperBound(0)
                    Call Add_row(ret(i), False)
                Next
            End If
            ' Clearing and refocusing the box readies it for the next code, e.g. the next scan.
            Me.TxtSpbh.Text = ""
            Me.TxtSpbh.Focus()
        End If
    End Sub
    Private Sub BtnSelect_spbh_Click(sender As System.Object, e As System.EventArgs) Handles BtnSelect_spbh.Click
        ' Shares the selection flags of the Enter-key search but opens the picker without a
        ' like-match, seeded with the current text and warehouse.
        Dim ret() As _Ret_Input_Val = Spbh_BtnSelect(YwDj_Type.Pd_zsd, "", "表格", "多选", "增加", Me.TxtSpbh.Text, Me.cmbck.Text, False, False, True, True, False)
        If IsNothing(ret) = False Then
            For i = 0 To ret.GetUpperBound(0)
                Call Add_row(ret(i), False)
            Next
        End If
        Me.TxtSpbh.Text = ""
        Me.TxtSpbh.Focus()
    End Sub
#End Region

End Class
