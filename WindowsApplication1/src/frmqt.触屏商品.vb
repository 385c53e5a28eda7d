' Drives the touch-screen product panel of the retail form. Find_Doc queries up to
' LOC_Int_TouchScreen_Max_Disp_RecNum active products, matched by search text or by the selected
' category, and collects them into _Struct_DispInfo records. It hands them to Load_Doc, which
' rebuilds the uc_doc tiles in FlowLayoutDoc and the shared Doc array. Clicking a tile feeds its
' product code through txtbhtm and Bhtm_Keydown. The other handlers scroll the category and tile
' panels by the shared MoveLen step, open the on-screen search keyboard and mirror the sale grid
' onto Fscreen2. Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text

Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyHD.Mdl_零售活动
Imports WindowsApplication1.Screen2.MdlScreen2

Partial Public Class frmqt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds and runs the product query, then rebuilds the tiles. A non-empty WhereSQl must bring
    ''' its own WHERE clause, because the active-only filter is appended with AND. An empty one
    ''' falls back to the 常用类 list ordered by 序号, or to products whose 类别 equals Cur_MaxLb or
    ''' Cur_MinLb.
    ''' </summary>
    Private Sub Find_Doc(ByVal WhereSQl As String)
        FlowLayoutDoc.AutoScroll = True
        ' Lets pending paint and input messages run before the query blocks the UI thread.
        Application.DoEvents()

        Me.Cursor = Cursors.WaitCursor

        Dim Reader As OleDb.OleDbDataReader
        Dim sqlstr As String = ""

        Dim ItemCount As Integer
        Dim DispInfo() As _Struct_DispInfo

        If WhereSQl <> "" Then
            sqlstr = "select top " + LOC_Int_TouchScreen_Max_Disp_RecNum.ToString + " 新商品信息.[商品编号],[商品名称],成本单价,单位,零售价 from 新商品信息 "
            sqlstr = sqlstr + WhereSQl
            sqlstr += " and [新商品信息].[停用] = false  "
            sqlstr += " order by [新商品信息].商品编号 "
        ElseIf Cur_MaxLb = "常用类" Then
            sqlstr = "select top " + LOC_Int_TouchScreen_Max_Disp_RecNum.ToString + " 新商品信息.[商品编号],商品名称,成本单价,单位,零售价  " + _
                " from 常用类 left join 新商品信息 on 常用类.商品编号=新商品信息.商品编号 "
            sqlstr = sqlstr + "where  常用类.名称='常用类'"
            sqlstr += " and [新商品信息].[停用] = false"
            sqlstr += " order by [常用类].序号 "
        Else
            sqlstr = "select top " + LOC_Int_TouchScreen_Max_Disp_RecNum.ToString + " 新商品信息.[商品编号],[商品名称],成本单价,单位,零售价  from 新商品信息  "
            ' Single quotes are doubled so that a category such as O'K becomes O''K inside the SQL
            ' literal.
            sqlstr = sqlstr + "where  (类别='" + Replace(Cur_MaxLb, "'", "''") + "' or 类别 ='" + Replace(Cur_MinLb, "'", "''") + "')"
            sqlstr += " and [新商品信息].[停用] = false  "
            sqlstr += " order by [新商品信息].商品编号 "
        End If


        Reader = Nothing
        Try

            DispInfo = Nothing

            CNmain.RunSql(sqlstr.ToString, Reader)
            ' -1 means no record yet. The read loop and the activity append below both grow
            ' DispInfo to ItemCount+1 elements with ReDim Preserve, so after three rows ItemCount
            ' is 2.
            ItemCount = -1
            ' An empty result still goes through Load_Doc_Com, so the 常用类 view can show its
            ' activity tiles on their own.
            If Reader.HasRows = False Then GoTo Load_Doc_Com

            Do While Reader.Read
                ItemCount += 1
                ReDim Preserve DispInfo(ItemCount)
                DispInfo(ItemCount).spbh = Reader.Item("商品编号")
                DispInfo(ItemCount).spmc = Reader.Item("商品名称")
                DispInfo(ItemCount).dw = Reader.Item("单位").ToString
                DispInfo(ItemCount).lsj = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("零售价"))
                DispInfo(ItemCount).cbdj = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("成本单价"))
            Loop

Load_Doc_Com:
            If Cur_MaxLb = "常用类" Then
                ' Each name from Get_ALL_HDMc becomes an extra tile whose code and name are both
                ' that name, with zero prices. 常用类 is stored in dw as a marker that Load_Doc uses
                ' to tint the tile.
                Dim HDMc() As String = Get_ALL_HDMc(LSHD.GDZHXS)
                If Not HDMc Is Nothing Then
                    For i = 0 To HDMc.GetUpperBound(0)
                        ItemCount += 1
                        ReDim Preserve DispInfo(ItemCount)
                        DispInfo(ItemCount).spbh = HDMc(i)
                        DispInfo(ItemCount).spmc = HDMc(i)
                        DispInfo(ItemCount).dw = "常用类"
                        DispInfo(ItemCount).lsj = 0
                        DispInfo(ItemCount).cbdj = 0
                    Next
                End If
            End If


            ' Passing Nothing makes Load_Doc clear the panel and add no tiles.
            If ItemCount = -1 Then
                Call Load_Doc(Nothing)
            Else
                Call Load_Doc(DispInfo)
            End If
        Catch ex As Exception
            MsgBox("显示商品失败！" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Runs on success and failure alike, so the reader is closed and the cursor and
            ' AutoScroll are reset even when the query throws.
            If Not IsNothing(Reader) Then Reader.Close()
            Me.Cursor = Cursors.Default
            FlowLayoutDoc.AutoScroll = False
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the current tiles with one uc_doc per DispInfo entry, in array order. Cls_Doc runs
    ''' first, so a Nothing argument leaves the panel empty.
    ''' </summary>
    Private Sub Load_Doc(ByVal DispInfo() As _Struct_DispInfo)
        '初始化全部变量
        Call Cls_Doc()
        If DispInfo Is Nothing Then Exit Sub


        ReDim Doc(DispInfo.GetUpperBound(0))


        For i As Integer = 0 To DispInfo.GetUpperBound(0)
            Doc(i) = New uc_doc
            Doc(i).DocName = DispInfo(i).spmc
            Doc(i).DocBh = DispInfo(i).spbh
            Doc(i).Docdw = DispInfo(i).dw
            ' Loads the product picture by code into the tile's picture box.
            Call SP.SP_Read_Pic(Doc(i).DocBh, Doc(i).pic)
            '将单位字段内容用于传递商品大类的信息,如果等于‘常用类’，则背景颜色不一样
            If Doc(i).Docdw = "常用类" Then
                Doc(i).btn.BackColor = Color.MistyRose
            End If

            ' Both the button and the picture route to DOC_Click, which reaches the tile through
            ' the clicked control's Parent.
            AddHandler Doc(i).btn.Click, AddressOf DOC_Click
            AddHandler Doc(i).pic.Click, AddressOf DOC_Click
            Call FlowLayoutDoc.Controls.Add(Doc(i))
        Next
        Set_Color_Style(False)

    End Sub
    ''' <summary>
    ''' Takes the tile under the clicked button or picture, puts its code into txtbhtm and runs
    ''' Bhtm_Keydown with "=", then returns focus to the code box. If the search keyboard form is
    ''' open, its search text is emptied afterwards.
    ''' </summary>
    Private Sub DOC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim BT As New Control
        BT = sender

        Dim Doc As New uc_doc
        Doc = BT.Parent
        Me.txtbhtm.Text = Doc.DocBh
        Call Bhtm_Keydown("=")
        Call TxtBhTm_SetFocus()

        Dim Fqt_findSp = Check_WinForm_Open("frmqt_TouchScreen_findSp")
        If Not IsNothing(Fqt_findSp) Then CType(Fqt_findSp, frmqt_TouchScreen_findSp).txtcpbh.Text = ""
    End Sub
    ''' <summary>
    ''' Rebuilds the tiles on every keystroke. With chklike checked, the text ab matches any 拼音编号 or
    ''' 商品编号 containing ab; unchecked, it must equal one of them. Empty text passes an empty clause,
    ''' so Find_Doc shows the current category instead.
    ''' </summary>
    Private Sub txtcpbh_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcpbh.TextChanged
        Dim WhereSql As String = ""
        Try
            If txtcpbh.Text <> "" Then
                Dim FindText As String = Replace(txtcpbh.Text, "'", "''")
                If chklike.Checked Then
                    WhereSql = WhereSql & " where (新商品信息.拼音编号 like '%" + FindText + "%' " & _
                        " or 新商品信息.商品编号 like '%" + FindText + "%')"
                Else
                    WhereSql = WhereSql & " where (新商品信息.拼音编号 = '" + FindText + "' " & _
                       " or 新商品信息.商品编号 = '" + FindText + "')"
                End If
            End If
            Call Find_Doc(WhereSql)
        Catch ex As Exception
            MessageBox.Show("筛选产品失败!" & vbNewLine & ex.Message)
        End Try
    End Sub

    Private Sub btnmaxlb_left_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnmaxlb_left.Click
        Dim MoveLen As Integer = 0
        If Not FlowLayoutDocSPLBmax.AutoScrollPosition.X > 0 Then
            ' AutoScrollPosition reads back as a negated offset but is set with a positive one. A
            ' panel scrolled 300 pixels reads X = -300, so with a MoveLen of 100 it is set to 200.
            FlowLayoutDocSPLBmax.AutoScrollPosition = New Drawing.Point(FlowLayoutDocSPLBmax.AutoScrollPosition.X * -1 - Me.MoveLen, 0)
        Else
            FlowLayoutDocSPLBmax.AutoScrollPosition = New Drawing.Point(FlowLayoutDocSPLBmax.HorizontalScroll.Minimum + Me.MoveLen, 0)
        End If

    End Sub

    Private Sub btnmaxlb_right_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnmaxlb_right.Click
        Dim MoveLen As Integer = 0
        ' Below the maximum the step is Me.MoveLen; at the maximum the target is Maximum itself.
        ' The current offset is added, so X = -200 with a step of 100 scrolls to 300.
        If FlowLayoutDocSPLBmax.HorizontalScroll.Value < FlowLayoutDocSPLBmax.HorizontalScroll.Maximum Then
            MoveLen += Me.MoveLen
        Else
            MoveLen = FlowLayoutDocSPLBmax.HorizontalScroll.Maximum
        End If
        FlowLayoutDocSPLBmax.AutoScrollPosition = New Drawing.Point(MoveLen - FlowLayoutDocSPLBmax.AutoScrollPosition.X, 0)
    End Sub

    ''' <summary>
    ''' Same stepping as the major-category buttons, applied to FlowLayoutDocSPLBmin.
    ''' </summary>
    Private Sub btnminlb_left_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnminlb_left.Click
        Dim MoveLen As Integer = 0
        If Not FlowLayoutDocSPLBmin.AutoScrollPosition.X > 0 Then
            FlowLayoutDocSPLBmin.AutoScrollPosition = New Drawing.Point(FlowLayoutDocSPLBmin.AutoScrollPosition.X * -1 - Me.MoveLen, 0)
        Else
            FlowLayoutDocSPLBmin.AutoScrollPosition = New Drawing.Point(FlowLayoutDocSPLBmin.HorizontalScroll.Minimum + Me.MoveLen, 0)
        End If

    End Sub

    Private Sub btnminlb_right_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnminlb_right.Click
        Dim MoveLen As Integer = 0
        If FlowLayoutDocSPLBmin.HorizontalScroll.Value < FlowLayoutDocSPLBmin.HorizontalScroll.Maximum Then
            MoveLen += Me.MoveLen
        Else
            MoveLen = FlowLayoutDocSPLBmin.HorizontalScroll.Maximum
        End If
        FlowLayoutDocSPLBmin.AutoScrollPosition = New Drawing.Point(MoveLen - FlowLayoutDocSPLBmin.AutoScrollPosition.X, 0)

    End Sub

    Private Sub btndoc_up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndoc_up.Click
        ' Any exception raised while scrolling is swallowed.
        Try
            If Not FlowLayoutDoc.AutoScrollPosition.Y > 0 Then
                ' Vertical form of the left-scroll step: an offset of 500 with a MoveLen of 100
                ' becomes 400.
                FlowLayoutDoc.AutoScrollPosition = New Drawing.Point(0, FlowLayoutDoc.AutoScrollPosition.Y * -1 - Me.MoveLen)
            Else
                FlowLayoutDoc.AutoScrollPosition = New Drawing.Point(0, FlowLayoutDoc.HorizontalScroll.Minimum + Me.MoveLen)
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub btndoc_down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndoc_down.Click
        Try
            ' Moves down by MoveLen from the current offset, which is read back negated from Y.
            FlowLayoutDoc.AutoScrollPosition = New Drawing.Point(0, FlowLayoutDoc.AutoScrollPosition.Y * -1 + Me.MoveLen)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub chkTouchScreen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTouchScreen.CheckedChanged
        '检查窗体是不是在Loading
        If Me.Visible = False Then Exit Sub

        If chkTouchScreen.Checked = True Then
            ' Showing Panel2 reloads the major categories through Find_maxLb; hiding it only
            ' collapses the panel.
            SplitContainer_Sp.Panel2Collapsed = False
            Call Find_maxLb()
        Else
            SplitContainer_Sp.Panel2Collapsed = True

        End If

    End Sub

    Private Sub frmqt_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' After a resize, the tile panel is repainted and scrolled back to the top-left.
        FlowLayoutDoc.Refresh()
        FlowLayoutDoc.AutoScrollPosition = New Drawing.Point(0, 0)
    End Sub

    ''' <summary>
    ''' Disables itself once Fscreen2 is gone. In 动态 mode each tick re-enables the second screen's
    ''' Timer1, which disp_pic2 stops while the sale has rows.
    ''' </summary>
    Private Sub Timerqt2_disp_GG_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timerqt2_disp_GG.Tick
        If Fscreen2 Is Nothing Then
            Timerqt2_disp_GG.Enabled = False
            Exit Sub
        End If

        If LOC_Str_Screen2_Pic_Disp_Mode = "动态" Then
            Fscreen2.Timer1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Copies the grid's data source and the txthjje total to the second screen and selects its
    ''' last row. In 动态 mode a non-empty sale stops both timers and shows the last row's product
    ''' picture. An empty sale re-enables Timerqt2_disp_GG, so the next tick resumes
    ''' Fscreen2.Timer1.
    ''' </summary>
    Private Sub disp_pic2()
        If Fscreen2 Is Nothing Then Exit Sub

        With Fscreen2
            .DGV.DataSource = DGV.DataSource
            .lbhjje.Text = "￥" + txthjje.Text

            ' On an empty grid Rows(Count - 1) would be Rows(-1), hence the RowCount check.
            If .DGV.RowCount > 0 Then .DGV.CurrentCell = .DGV.Rows(.DGV.Rows.Count - 1).Cells(0)
            .DGV.Refresh()

            If LOC_Str_Screen2_Pic_Disp_Mode = "动态" Then
                If DGV.Rows.Count > 0 Then
                    .Panleft.Visible = True
                    .Timer1.Enabled = False
                    Timerqt2_disp_GG.Enabled = False
                    SP.SP_Read_Pic(DGV.Rows(DGV.Rows.Count - 1).Cells("商品编号").Value, .Pic)
                Else
                    Timerqt2_disp_GG.Enabled = True
                End If
            End If
        End With
    End Sub


    ''' <summary>
    ''' Shared by the Btnaddsp button and the MnuAddsp menu item.
    ''' </summary>
    Private Sub Btnaddsp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnaddsp.Click, MnuAddsp.Click
        SP.OPEN_window_SP_Add(False, "")
    End Sub

    ''' <summary>
    ''' Any open search keyboard is closed, then a new one is created with Me passed to its
    ''' constructor, copying the chklike mode.
    ''' </summary>
    Private Sub BtnFindSp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFindSp.Click
        Dim Fqt_findSp = Check_WinForm_Open("frmqt_TouchScreen_findSp")
        If Not IsNothing(Fqt_findSp) Then CType(Fqt_findSp, frmqt_TouchScreen_findSp).Close()


        Dim Fqt_findSp_new As New frmqt_TouchScreen_findSp(Me)
        Fqt_findSp_new.chklike.Checked = chklike.Checked

        Dim wh_sum As Long
        Dim wid_sum As Long
        wid_sum = (Fqt_findSp_new.BtnA.Width + 2) * 10
        ' The width is the right edge of BtnNum0 plus 10. The height is Pantext plus four rows of
        ' BtnA, each row 2 pixels taller than the button.
        wid_sum = Fqt_findSp_new.BtnNum0.Left + Fqt_findSp_new.BtnNum0.Width + 10
        wh_sum = Fqt_findSp_new.Pantext.Height + (Fqt_findSp_new.BtnA.Height + 2) * 4
        Dim Top, Left As Long
        Top = SplitContainer_Sp.Top + SplitContainer_Sp.Height
        ' Keeps the keyboard inside the primary working area. With an area 1040 pixels high, a
        ' 300-pixel window and a computed Top of 900, the sum 1200 exceeds 1040, so Top becomes
        ' 720.
        If Top + wh_sum > Screen.PrimaryScreen.WorkingArea.Height Then
            Top = Screen.PrimaryScreen.WorkingArea.Height - wh_sum - 20
        End If

        ' The window sits 20 pixels in from the right edge of the working area.
        Left = Screen.PrimaryScreen.WorkingArea.Width - wid_sum - 20


        Fqt_findSp_new.WindowState = FormWindowState.Normal
        ' Manual start position makes Show honour the Top and Left set below.
        Fqt_findSp_new.StartPosition = FormStartPosition.Manual

        Fqt_findSp_new.Width = wid_sum
        Fqt_findSp_new.Height = wh_sum
        Fqt_findSp_new.Top = Top
        Fqt_findSp_new.Left = Left
        Fqt_findSp_new.Show()
        Fqt_findSp_new.TopMost = True
    End Sub

    ''' <summary>
    ''' Toggles the function-key panel and stores the choice under 前台零售显示功能键. IIf gives 1 when the
    ''' panel becomes visible and False otherwise, and both the label text and the stored value
    ''' follow that.
    ''' </summary>
    Private Sub btndisp_hide_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FlowLayoutPanel_Btn.Visible = Not FlowLayoutPanel_Btn.Visible
        LOC_Int_qt_disp_btn = IIf(FlowLayoutPanel_Btn.Visible, 1, False)
        btndisp_hide_btn.Text = IIf(LOC_Int_qt_disp_btn = 1, "隐藏功能键 >> Alt + R", "<< 显示功能键 Alt + R")
        write_gsxx_simp_para("前台零售显示功能键", LOC_Int_qt_disp_btn.ToString)

    End Sub

    Private Sub DGV_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGV.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Only right-clicks are passed on, together with the mouse position in screen
            ' coordinates.
            proc_dgv_mouse_right(sender, e, Control.MousePosition, "")
        End If
    End Sub
    ''' <summary>
    ''' One tile's data, filled by Find_Doc: spbh from 商品编号, spmc from 商品名称, dw from 单位 or the 常用类
    ''' marker, lsj from 零售价 and cbdj from 成本单价.
    ''' </summary>
    Public Structure _Struct_DispInfo
        Dim spbh As String
        Dim spmc As String
        Dim dw As String
        Dim lsj As Decimal
        Dim cbdj As Decimal
    End Structure
End Class
