' Drives the touch-screen category browser of the retail form, along with its picture preview, row
' splitting, black colour scheme and startup setup. Find_maxLb reads the top-level 商品 categories
' and puts 常用类 in front of them. Load_MaxLb turns these into buttons and selects the first, which
' runs Find_MinLb to collect that category's sub-categories. Load_MinLb then builds the
' sub-category buttons, selects the first and calls Find_Doc. MaxLb_Click and MinLb_Click set
' Cur_MaxLb or Cur_MinLb and re-run the next stage of that chain. Most other handlers send focus
' back to the barcode box through TxtBhTm_SetFocus.
Option Compare Text

Imports Microsoft.Win32
Imports System.Drawing
Imports System.Drawing.Printing
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyDJ

Partial Public Class frmqt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Check_WinForm_Open returns Nothing when no frmpic is open, so a click on an already open
    ''' preview only moves focus back to the barcode box.
    ''' </summary>
    Private Sub PicDoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicDoc.Click
        Dim frm As frmpic = Mdl_公共子程序.Check_WinForm_Open(frmpic.Name)
        If IsNothing(frm) Then
            frm = New frmpic
            frm.TopMost = True
            frm.Show()
            ' PicDoc.Tag holds the item code that Disppic last showed, so when it is blank the new
            ' window stays empty.
            If Mdl_公共子程序.OC_DbFiledVal_Ret_StrVal(PicDoc.Tag) <> "" Then
                SP.SP_Read_Pic(Mdl_公共子程序.OC_DbFiledVal_Ret_StrVal(PicDoc.Tag), frm.PicDoc)
            End If
            ' The window is placed 20 pixels in from the right and bottom of the working area; for
            ' example, a width of 1366 and a form width of 400 give x = 946.
            Dim x As Integer = Screen.PrimaryScreen.WorkingArea.Width - frm.Width - 20
            Dim y As Integer = Screen.PrimaryScreen.WorkingArea.Height - frm.Height - 20
            frm.Location = New Point(x, y)
        End If
        TxtBhTm_SetFocus()
    End Sub

    ''' <summary>
    ''' Does nothing when LOC_Int_QTLS_disppic is 0. Otherwise it loads the picture, keeps the code
    ''' in Tag for PicDoc_Click, and refreshes a preview window that is already open.
    ''' </summary>
    Private Sub Disppic(ByVal spbh As String)
        If LOC_Int_QTLS_disppic = 0 Then Exit Sub

        SP.SP_Read_Pic(spbh, PicDoc)
        PicDoc.Tag = spbh

        Dim frm As frmpic = Mdl_公共子程序.Check_WinForm_Open(frmpic.Name)
        If Not IsNothing(frm) Then
            If Mdl_公共子程序.OC_DbFiledVal_Ret_StrVal(PicDoc.Tag) <> "" Then
                SP.SP_Read_Pic(Mdl_公共子程序.OC_DbFiledVal_Ret_StrVal(PicDoc.Tag), frm.PicDoc)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clicks on these panels and on the print checkbox hand focus back to the barcode box, so
    ''' scanning can go on.
    ''' </summary>
    Private Sub FlowLayoutPanel_Btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        Paninput_sp.Click, Paninput_hjqt.Click, Paninput_hjje.Click, chkprn.Click, FlowLayoutPanel_Btn.Click
        TxtBhTm_SetFocus()
    End Sub

    ''' <summary>
    ''' The total boxes are display-only, so any focus they get is sent straight back to the barcode
    ''' box.
    ''' </summary>
    Private Sub txthjje_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txthjspzl.GotFocus, txthjsl.GotFocus, txthjje.GotFocus, txthjyhje.GotFocus, txthjje_sou.GotFocus
        TxtBhTm_SetFocus()
    End Sub

    ''' <summary>
    ''' Enter or Up returns focus to txtbhtm, and every other key is ignored.
    ''' </summary>
    Private Sub txtsl_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Up
                txtbhtm.Focus()
            Case Else

        End Select
    End Sub

    Private Sub MnuSet_Offlinesale_Click(sender As Object, e As EventArgs) Handles MnuSet_Offlinesale.Click
        Dim frmSet_OffLine As New FrmSet_OffLineSale
        frmSet_OffLine.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
        frmSet_OffLine.ShowDialog()
    End Sub

    ''' <summary>
    ''' The label goes blank only when both backing fields are empty, because only then is the
    ''' joined text exactly ",".
    ''' </summary>
    Private Property Str_Up_Dj_Info As String
        Get
            Return _Str_Up_Dj_Info
        End Get
        Set(value As String)
            _Str_Up_Dj_Info = value
            ' Joined with a comma, as in the Str_Jygq_Num setter.
            lbUp_Dj_info_And_Jygq.Text = _Str_Up_Dj_Info & "," & _Str_Jygq_Num
            If lbUp_Dj_info_And_Jygq.Text = "," Then
                lbUp_Dj_info_And_Jygq.Text = ""
            End If
            ' Right-aligns the label 30 pixels from the form's right edge; for example, a form
            ' 1024 wide and a label 200 wide give Left = 794.
            lbUp_Dj_info_And_Jygq.Left = Me.Width - lbUp_Dj_info_And_Jygq.Width - 30
        End Set
    End Property
    Private Property Str_Jygq_Num As String
        Get
            Return _Str_Jygq_Num
        End Get
        Set(value As String)
            _Str_Jygq_Num = value
            lbUp_Dj_info_And_Jygq.Text = _Str_Up_Dj_Info & "," & _Str_Jygq_Num
            If lbUp_Dj_info_And_Jygq.Text = "," Then
                lbUp_Dj_info_And_Jygq.Text = ""
            End If
            lbUp_Dj_info_And_Jygq.Left = Me.Width - lbUp_Dj_info_And_Jygq.Width - 30
            ' Unlike the Str_Up_Dj_Info setter, this one also reapplies the black-and-white window
            ' style.
            Mdl_公共子程序.Set_Window_Black_White(Me)
        End Set
    End Property

    ''' <summary>
    ''' Needs the 更改会员密码 permission, and the card number reaches the password form only when the
    ''' card dialog returns OK.
    ''' </summary>
    Private Sub BtnHy_Chg_pass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHy_Chg_pass.Click, MnuHy_Chg_Pass.Click
        If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("更改会员密码", True, "") Then
            Exit Sub
        End If
        Dim frm As New frmhyxx_GetHykh(True, "消费", False, False)
        If frm.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        Dim Cur_hykh As String = ""
        Cur_hykh = frm.txthykh.Text
        Dim _frm As New frmhyxx_Input_New_Pass(Cur_hykh)
        _frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Splits one line into two: the original keeps NewRow_SPSL and an appended copy takes the
    ''' remainder, each with its amount recomputed as je_to_zero(单价×数量×折扣). For example, quantity 5
    ''' split at 2 leaves 2 on the original and puts 3 on the new last row. Returns False after
    ''' showing a message on any error.
    ''' </summary>
    Public Function DGV_Row_SPLIT(ByVal DgvRowNum As Integer, ByVal NewRow_SPSL As Decimal) As Boolean
        Try
            ' The pre-split quantity and amount are passed to JE_Row_Chg for both rows. The same
            ' DgvRowNum indexes both DGV and Dt.
            Dim OldRow_spsl As Decimal = DGV.Rows(DgvRowNum).Cells("数量").Value
            Dim OldRow_spje As Decimal = DGV.Rows(DgvRowNum).Cells("金额").Value

            ' Every column is copied before the original row is changed, so the copy starts from
            ' the old quantity.
            Dim NewDtrow As DataRow = Dt.NewRow
            For i As Integer = 0 To Dt.Columns.Count - 1
                NewDtrow(i) = Dt.Rows(DgvRowNum)(i)
            Next

            Dt.Rows(DgvRowNum).Item("数量") = NewRow_SPSL
            Dt.Rows(DgvRowNum).Item("金额") = je_to_zero(Dt.Rows(DgvRowNum).Item("单价") * Dt.Rows(DgvRowNum).Item("数量") * Dt.Rows(DgvRowNum).Item("折扣"))

            With NewDtrow
                ' Subtracting the new quantity from the copied old quantity gives the remainder.
                .Item("数量") -= NewRow_SPSL
                .Item("金额") = je_to_zero(NewDtrow.Item("单价") * NewDtrow.Item("数量") * NewDtrow.Item("折扣"))
            End With

            Dt.Rows.Add(NewDtrow)

            ' After rebinding, the appended row is read as the last grid row on the second
            ' JE_Row_Chg call.
            DGV.DataSource = Dt

            '连成得计算数量金额
            JE_Row_Chg(3, DGV.Rows(DgvRowNum), OldRow_spsl, OldRow_spje)
            JE_Row_Chg(3, DGV.Rows(DGV.Rows.Count - 1), OldRow_spsl, OldRow_spje)
            Return True
        Catch ex As Exception
            MessageBox.Show("表格行:" & (DgvRowNum + 1).ToString & " 拆分失败！" & vbNewLine & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Row headers are always hidden, and the rest runs only when LOC_Int_QtLS_Color_Black is
    ''' nonzero. Shown and Load_MaxLb pass False to style only the window, while Activated passes
    ''' True to repaint the grid as well.
    ''' </summary>
    Public Sub Set_Color_Style(ByVal Only_Dgv_Flag As Boolean)
        DGV.RowHeadersVisible = False
        If LOC_Int_QtLS_Color_Black = 0 Then Exit Sub

        Mdl_公共子程序.Set_Window_Black_White(Me)

        '明细
        If Only_Dgv_Flag = True Then
            DGV.BackgroundColor = Color.Black
            DGV.GridColor = Color.Red '网格线颜色
            DGV.DefaultCellStyle.ForeColor = Color.White
            DGV.DefaultCellStyle.BackColor = Color.Black

            DGV.DefaultCellStyle.SelectionForeColor = Color.Black
            DGV.DefaultCellStyle.SelectionBackColor = Color.White

            ' Header cell colours take effect only when header visual styles are turned off.
            DGV.EnableHeadersVisualStyles = False
            For Each col As DataGridViewColumn In DGV.Columns
                col.DefaultCellStyle.ForeColor = Color.White
                col.DefaultCellStyle.BackColor = Color.Black

                DGV.Columns(col.Index).HeaderCell.Style.ForeColor = Color.White
                DGV.Columns(col.Index).HeaderCell.Style.BackColor = Color.Black
            Next
            ' Row styles override column and default styles, so each existing row is repainted
            ' too.
            For Each Row As DataGridViewRow In DGV.Rows
                Row.DefaultCellStyle.ForeColor = Color.White
                Row.DefaultCellStyle.BackColor = Color.Black
            Next

        End If

    End Sub

    ''' <summary>
    ''' Any exception during setup is swallowed, but Set_Color_Style still runs after the Try.
    ''' </summary>
    Private Sub frmqt_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try

            LS_BtnAndMenu_Load()
            Clear_Val(True)

            ' The height is 2 plus the heights of the visible header panels; for example,
            ' PanHeader2 at 40 with PanHeader3 hidden gives 42.
            pantop.Height = 2 + IIf(PanHeader2.Visible, PanHeader2.Height, 0) + IIf(PanHeader3.Visible, PanHeader3.Height, 0)

            Sysrec_Add(Now, OC_Curr_Gh, "前台零售-进入")

            ' Download is offered whenever offline sales are enabled, and upload only while the
            ' till is in the offline state.
            If OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Use = 1 Then
                MnuOfflineSale_Down.Visible = True
                MnuOfflineSale_Upload.Visible = OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag
            Else
                MnuOfflineSale_Down.Visible = False
                MnuOfflineSale_Upload.Visible = False
            End If
            ' The upload timer runs only while offline.
            Timer_OfflineSale.Enabled = IIf(OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag = True, True, False)
            ' The sleep time is in minutes, e.g. 5 gives 300000 ms. Values below 1 are not
            ' applied, since an interval below 1 raises an error.
            If OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Upload_Mode_Sleep_Time > 0 Then
                Timer_OfflineSale.Interval = OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Upload_Mode_Sleep_Time * 60000
            End If
            ' Member balance and add-member actions are disabled while offline, and the
            ' system-record and update menus are shown only then.
            BtnHy_Lsqk_Js.Enabled = Not OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag
            MnuHy_Lsqk_Js.Enabled = Not OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag
            BtnAddHy.Enabled = Not OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag
            MnuAddHy.Enabled = Not OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag
            MnuSys_Rec.Visible = OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag
            MnuSoft_Update.Visible = OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag

            If Mdl_公共子程序.Check_Is_TouchScreen_LS_Windows() Then
                Find_maxLb()
            End If

            '第二屏
            Screen2.MdlScreen2.Disp_Screen2(Me)

            PicDoc.Visible = IIf(LOC_Int_QTLS_disppic = 1, True, False)

            ' PanHeader4 is hidden only when all three of its panels are hidden.
            If PanBz.Visible = False And PanYwy.Visible = False And PanCk.Visible = False Then
                PanHeader4.Visible = False
            Else
                PanHeader4.Visible = True
            End If

        Catch ex As Exception

        End Try
        Set_Color_Style(False)

    End Sub

    Private Sub frmqt_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' txtbhtm's back colour is used as the sign that black styling is in effect, so a full
        ' repaint runs only when it is missing.
        If txtbhtm.BackColor <> Color.Black And LOC_Int_QtLS_Color_Black = 1 Then
            Set_Color_Style(True)
        End If
    End Sub

    ''' <summary>
    ''' Controls are copied into an array first and then removed last to first, so the Controls
    ''' collection is never changed while it is being enumerated. The typed For Each needs every
    ''' child of the panel to be a uc_lb_max.
    ''' </summary>
    Private Sub Cls_MaxLb()
        Me.ResizeRedraw = False

        Dim i As Integer = -1
        Dim Scb() As uc_lb_max = Nothing
        For Each ctl As uc_lb_max In FlowLayoutDocSPLBmax.Controls
            i += 1
            ReDim Preserve Scb(i)
            Scb(i) = ctl
        Next
        ' With an empty panel, i stays at -1 and no removal runs.
        For j As Integer = i To 0 Step -1
            FlowLayoutDocSPLBmax.Controls.Remove(Scb(j))
            Scb(j) = Nothing
        Next

        Me.ResizeRedraw = True
    End Sub

    Private Sub Cls_MinLb()
        Me.ResizeRedraw = False

        Dim i As Integer = -1
        Dim Scb() As uc_lb_min = Nothing
        For Each ctl As uc_lb_min In FlowLayoutDocSPLBmin.Controls
            i += 1
            ReDim Preserve Scb(i)
            Scb(i) = ctl
        Next
        For j As Integer = i To 0 Step -1
            FlowLayoutDocSPLBmin.Controls.Remove(Scb(j))
            ' Unlike Cls_MaxLb, the removed buttons are also disposed here.
            Scb(j).Dispose()
            Scb(j) = Nothing
        Next

        Me.ResizeRedraw = True

    End Sub

    ''' <summary>
    ''' Reads every 商品 category in 顺序 order, skips rows until it meets Cur_MaxLb, and then collects
    ''' the rows below level 1 until the next level-1 row. For example, for A(1), a1(2), a2(2), B(1)
    ''' with Cur_MaxLb = A, it collects a1 and a2. For 常用类 with no matching row, nothing is
    ''' collected.
    ''' </summary>
    Private Sub Find_MinLb()

        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor

        'SQL语法
        Dim Sql As String = ""
        Sql = "select 类别,类别层次 from [类别]  where  项目='商品' order by 顺序"
        Dim Dr As OleDb.OleDbDataReader = Nothing
        Try
            Dim ary_Minlbmc() As String = Nothing
            Mdl_数据库相关.CNmain.RunSql(Sql.ToString, Dr)
            If Dr.HasRows = False Then
                Load_MinLb(Nothing)
            Else
                Dim i As Integer = -1
                Dim b_configmaxlb As Boolean = False
                While Dr.Read
                    ' Option Compare Text makes this match ignore case.
                    If Dr("类别") = Cur_MaxLb Then
                        b_configmaxlb = True
                    Else
                        If b_configmaxlb = True Then
                            '遇到下一个大类，终止
                            If Dr("类别层次") > 1 Then
                                i += 1
                                ReDim Preserve ary_Minlbmc(i)
                                ary_Minlbmc(i) = Dr("类别")
                            Else
                                Exit While
                            End If
                        End If
                    End If
                End While
                ' i = -1 means no sub-categories were found, so Load_MinLb clears Cur_MinLb.
                If i = -1 Then
                    Load_MinLb(Nothing)
                Else
                    Load_MinLb(ary_Minlbmc)
                End If
            End If
        Catch ex As Exception
            MsgBox("显示小类名称失败！" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            If Not IsNothing(Dr) Then
                Dr.Close()
            End If
            Me.Cursor = Cursors.Default
            FlowLayoutDocSPLBmin.AutoScroll = False
        End Try


    End Sub

    ''' <summary>
    ''' Nothing clears the current sub-category. Otherwise each name becomes a uc_lb_min button
    ''' wired to MinLb_Click, and the first is selected. Either way Find_Doc("") then refreshes the
    ''' item list.
    ''' </summary>
    Private Sub Load_MinLb(ByVal MinLbmc() As String)

        Cls_MinLb()
        If MinLbmc Is Nothing Then
            Cur_MinLb = ""
        Else
            ReDim MinLb(MinLbmc.GetUpperBound(0))

            For i As Integer = 0 To MinLbmc.GetUpperBound(0)
                MinLb(i) = New uc_lb_min

                MinLb(i).Btn.Text = MinLbmc(i)

                AddHandler MinLb(i).Btn.Click, AddressOf MinLb_Click

                FlowLayoutDocSPLBmin.Controls.Add(MinLb(i))
            Next
            If MinLbmc.GetUpperBound(0) >= 0 Then
                Cur_MinLb = MinLbmc(0)  '取第一个小类
            End If
        End If
        Find_Doc("")
    End Sub


    ''' <summary>
    ''' 常用类 always takes index 0, and the level-1 categories follow in 顺序 order; for example, two
    ''' categories give three buttons. Load_MaxLb is called only when the query returns rows, so
    ''' with no categories the existing buttons remain.
    ''' </summary>
    Private Sub Find_maxLb()

        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor

        'SQL语法
        Dim Sql As String = ""
        Sql = "select 类别 from [类别]  where 类别层次=1 and 项目='商品'"
        Sql &= " order by 顺序 "
        Dim Dr As OleDb.OleDbDataReader = Nothing
        Try
            Dim ary_Maxlbmc() As String = New String() {"常用类"}
            Dim i As Integer = 0

            Mdl_数据库相关.CNmain.RunSql(Sql.ToString, Dr)

            If Dr.HasRows Then
                While Dr.Read
                    i += 1
                    ReDim Preserve ary_Maxlbmc(i)
                    ary_Maxlbmc(i) = Dr("类别")
                End While

                '显示左边大类
                Load_MaxLb(ary_Maxlbmc)
            End If

        Catch ex As Exception
            MsgBox("显示大类名称失败！" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            If Not IsNothing(Dr) Then
                Dr.Close()
            End If
            Me.Cursor = Cursors.Default
            FlowLayoutDocSPLBmax.AutoScroll = False
        End Try
    End Sub
    ''' <summary>
    ''' Selecting the first name runs Find_MinLb, which chains to Load_MinLb and Find_Doc, so one
    ''' call refreshes all three panels. The colour style is then reapplied for the new buttons.
    ''' </summary>
    Private Sub Load_MaxLb(ByVal MaxLbmc() As String)

        Cls_MaxLb()
        If MaxLbmc Is Nothing Then Exit Sub
        ReDim MaxLb(MaxLbmc.GetUpperBound(0))

        For i As Integer = 0 To MaxLbmc.GetUpperBound(0)
            MaxLb(i) = New uc_lb_max
            MaxLb(i).Btn.Text = MaxLbmc(i)
            AddHandler MaxLb(i).Btn.Click, AddressOf MaxLb_Click
            FlowLayoutDocSPLBmax.Controls.Add(MaxLb(i))
        Next
        If MaxLbmc.GetUpperBound(0) >= 0 Then
            Cur_MaxLb = MaxLbmc(0)
            Find_MinLb()
        End If
        Set_Color_Style(False)
    End Sub

    ''' <summary>
    ''' The clicked Button is a child of a uc_lb_max, so its Parent is read to get the category
    ''' text.
    ''' </summary>
    Private Sub MaxLb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Btn_Click As New Button
        Btn_Click = sender
        Dim Wk As New uc_lb_max
        Wk = Btn_Click.Parent
        Cur_MaxLb = Wk.Btn.Text
        Find_MinLb()

    End Sub

    ''' <summary>
    ''' Choosing a sub-category goes straight to Find_Doc with the new Cur_MinLb.
    ''' </summary>
    Private Sub MinLb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Btn_Click As New Button
        Btn_Click = sender
        Dim Wk As New uc_lb_min
        Wk = Btn_Click.Parent
        Cur_MinLb = Wk.Btn.Text
        Find_Doc("")

    End Sub

    ''' <summary>
    ''' Only uc_doc children are removed, and other controls in the panel stay. The scroll position
    ''' is then reset to the top.
    ''' </summary>
    Private Sub Cls_Doc()
        Me.ResizeRedraw = False

        Dim i As Integer = -1
        Dim Spb() As uc_doc = Nothing
        For Each ctl As Control In FlowLayoutDoc.Controls
            If TypeOf ctl Is uc_doc Then
                i += 1
                ReDim Preserve Spb(i)
                Spb(i) = ctl
            End If
        Next
        For j As Integer = i To 0 Step -1
            FlowLayoutDoc.Controls.Remove(Spb(j))
            Spb(j) = Nothing
        Next

        Me.ResizeRedraw = True
        Me.FlowLayoutDoc.Refresh()
        Me.FlowLayoutDoc.AutoScrollPosition = New System.Drawing.Point(0, 0)
    End Sub

End Class
