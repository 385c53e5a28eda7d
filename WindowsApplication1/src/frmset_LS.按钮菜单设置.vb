' Builds a grid of retail-screen functions, each with a shortcut key, display mode and display
' text, and lets the user edit those three through floating combo boxes laid over the current
' cell. Save writes the grid to the 零售功能设置 table, but only after checking that no two rows share a
' shortcut. Dgv_Init must run first, because it creates the named columns and rows that Dgv_Load
' and write_LS_ButtonAndMenu look up; Dgv_Load then replaces the defaults with stored values,
' matching rows on 功能名称. The three combo boxes are shared state: the CurrentCellChanged handler
' places and shows one of them, and each one's change event writes back into whichever cell is
' current. The file also picks and tests wav files and spoken-text prompts, and Option Compare
' Text makes every = string comparison here case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Partial Public Class frmset_LS
    Inherits System.Windows.Forms.Form

#Region "windows 窗体设计器生成的代码 "

    ''' <summary>
    ''' InitializeComponent runs first so that the designer's controls, including dgv and the sound
    ''' buttons wired by Handles below, exist before SetIcon(Me) works on the form.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Call SetIcon(Me)


    End Sub
#End Region

#Region "  零售设置效果 "
    ''' <summary>
    ''' There is one floating editor per editable column. DGV_CurrentCellChanged shows at most one
    ''' of them at a time. Each is pinned to the cell rectangle measured when it was shown, which is
    ''' why scrolling or resizing a column hides them all.
    ''' </summary>
    Private WithEvents CmbShortCutKeys As New ComboBox '单元格显示控件：快捷键
    Private WithEvents CmbDispMode As New ComboBox '单元格显示控件：显示方式
    Private WithEvents CmbDispText As New ComboBox '单元格显示控件：显示文字
    ''' <summary>
    ''' Builds the default set of 43 function rows in a fresh DataTable and binds it to dgv,
    ''' replacing any earlier data source. The 功能名称 text of each row is the key Dgv_Load uses to
    ''' find its stored settings, so renaming a row here disconnects it from anything already saved.
    ''' The defaults repeat some shortcuts (Ctrl + N, F2, Ctrl + K), so saving them unchanged is
    ''' refused by the duplicate check.
    ''' </summary>
    Private Sub Dgv_Init()
        Dim dr As DataRow
        Dim dt As New DataTable
        dt.Columns.Add("功能名称", GetType(System.String))
        dt.Columns.Add("快捷键", GetType(System.String))
        dt.Columns.Add("显示方式", GetType(System.String))
        dt.Columns.Add("显示文字", GetType(System.String))

        Dim intnum As Integer = 0

        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "业务模式【销售】"
        dr("快捷键") = "Ctrl + S"
        ' An empty 显示方式 means the row gets no display-mode editor: DGV_CurrentCellChanged hides
        ' every combo box for such cells, so the value stays empty.
        dr("显示方式") = ""
        dr("显示文字") = "销售 S"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "业务模式【退货】"
        dr("快捷键") = "Ctrl + B"
        dr("显示方式") = ""
        dr("显示文字") = "退货 B"
        dt.Rows.Add(dr)

        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "选择业务员"
        dr("快捷键") = "Ctrl + W"
        dr("显示方式") = ""
        dr("显示文字") = "业务员:"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "选择出货仓库"
        dr("快捷键") = "Ctrl + K"
        dr("显示方式") = ""
        dr("显示文字") = "仓库:"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "录入单据备注"
        dr("快捷键") = ""
        dr("显示方式") = ""
        dr("显示文字") = "备注:"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "光标跳转到【编号/条码】框"
        dr("快捷键") = "F1"
        dr("显示方式") = ""
        dr("显示文字") = "F1"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "改变数量的默认状态"
        dr("快捷键") = "F2"
        dr("显示方式") = ""
        dr("显示文字") = "数量 F2"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "改变打印小票状态"
        dr("快捷键") = ""
        dr("显示方式") = ""
        dr("显示文字") = "打印小票"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "查看会员详情"
        dr("快捷键") = "Ctrl + Y"
        dr("显示方式") = ""
        dr("显示文字") = ""
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "商品查询"
        dr("快捷键") = "F8"
        dr("显示方式") = "按钮"
        dr("显示文字") = "商品查询 F8"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "会员消费"
        dr("快捷键") = "F12"
        dr("显示方式") = "按钮"
        dr("显示文字") = "会员消费 F12"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "积分换购"
        dr("快捷键") = "Ctrl + Q"
        dr("显示方式") = "功能列表"
        dr("显示文字") = "积分换购 Ctrl + Q"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "会员欠款结算"
        dr("快捷键") = "Ctrl + D"
        dr("显示方式") = "功能列表"
        dr("显示文字") = "会员欠款结算 Ctrl + D"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "新增会员"
        dr("快捷键") = "Ctrl + N"
        dr("显示方式") = "功能列表"
        dr("显示文字") = "新增会员 Ctrl + N"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "新增商品"
        dr("快捷键") = "Ctrl + N"
        dr("显示方式") = "按钮"
        dr("显示文字") = "新增商品"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "查看活动"
        dr("快捷键") = "Ctrl + H"
        dr("显示方式") = "按钮"
        dr("显示文字") = "查看活动 Ctrl + H"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "更改数量"
        dr("快捷键") = "*"
        dr("显示方式") = "按钮"
        dr("显示文字") = "更改数量 *"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "单品打折"
        dr("快捷键") = "+"
        dr("显示方式") = "按钮"
        dr("显示文字") = "单价折扣 +"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "整单打折"
        dr("快捷键") = "F11"
        dr("显示方式") = "按钮"
        dr("显示文字") = "整单打折 F11"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "赠送商品"
        dr("快捷键") = "Ctrl + E"
        dr("显示方式") = "按钮"
        dr("显示文字") = "赠送商品 Ctrl + E"
        dt.Rows.Add(dr)

        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "删除商品"
        dr("快捷键") = "F3"
        dr("显示方式") = "按钮"
        dr("显示文字") = "删除商品 F3"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "取消交易"
        dr("快捷键") = "F4"
        dr("显示方式") = "按钮"
        dr("显示文字") = "取消交易 F4"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "按单退货"
        dr("快捷键") = "Ctrl + L"
        dr("显示方式") = "按钮"
        dr("显示文字") = "按单退货 Ctrl + L"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "修改整单金额"
        dr("快捷键") = "Ctrl + J"
        dr("显示方式") = "按钮"
        dr("显示文字") = "修改整单金额 Ctrl + J"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "交易结算"
        dr("快捷键") = "="
        dr("显示方式") = "按钮"
        dr("显示文字") = "交易结算 ="
        dt.Rows.Add(dr)

        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "出金"
        dr("快捷键") = "F6"
        dr("显示方式") = "按钮"
        dr("显示文字") = "出金 F6"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "入金"
        dr("快捷键") = "F7"
        dr("显示方式") = "按钮"
        dr("显示文字") = "入金 F7"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "挂单"
        dr("快捷键") = "Ctrl + G"
        dr("显示方式") = "按钮"
        dr("显示文字") = "挂单 Ctrl + G"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "取单"
        dr("快捷键") = "Ctrl + T"
        dr("显示方式") = "按钮"
        dr("显示文字") = "取单 Ctrl + T"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "打开钱箱"
        dr("快捷键") = "F5"
        dr("显示方式") = "按钮"
        dr("显示文字") = "打开钱箱 F5"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "重复打印小票"
        dr("快捷键") = "Ctrl + P"
        dr("显示方式") = "按钮"
        dr("显示文字") = "重复打印小票 Ctrl + P"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "更换操作员"
        dr("快捷键") = "F9"
        dr("显示方式") = "按钮"
        dr("显示文字") = "更换操作员 F9"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "锁住屏幕"
        dr("快捷键") = "F2"
        dr("显示方式") = "按钮"
        dr("显示文字") = "锁住屏幕 F2"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "计算器"
        dr("快捷键") = "Ctrl + M"
        dr("显示方式") = "功能列表"
        dr("显示文字") = "计算器 Ctrl + M"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "查询零售记录"
        dr("快捷键") = ""
        dr("显示方式") = "功能列表"
        dr("显示文字") = "查询零售记录"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "查询出入金记录"
        dr("快捷键") = ""
        dr("显示方式") = "功能列表"
        dr("显示文字") = "查询出入金记录"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "交班报表"
        dr("快捷键") = ""
        dr("显示方式") = "功能列表"
        dr("显示文字") = "交班报表"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "设置外接设备"
        dr("快捷键") = ""
        dr("显示方式") = "按钮"
        dr("显示文字") = "设置外接设备"
        dt.Rows.Add(dr)

        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "设置零售参数"
        dr("快捷键") = ""
        dr("显示方式") = "按钮"
        dr("显示文字") = "设置零售参数"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "更改会员密码"
        dr("快捷键") = "Ctrl + K"
        dr("显示方式") = ""
        dr("显示文字") = "更改会员密码 Ctrl + K"
        dt.Rows.Add(dr)

        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "表格设置"
        dr("快捷键") = ""
        dr("显示方式") = "按钮"
        dr("显示文字") = "表格设置"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "功能列表"
        dr("快捷键") = "Alt + N"
        dr("显示方式") = ""
        dr("显示文字") = "功能列表 Alt + N"
        dt.Rows.Add(dr)
        intnum += 1
        dr = dt.NewRow
        dr("功能名称") = "退出零售"
        dr("快捷键") = "Ctrl + X"
        dr("显示方式") = "按钮"
        dr("显示文字") = "退出零售 Ctrl + X"
        dt.Rows.Add(dr)


        ' The grid auto-generates its columns from the DataTable, so the widths can only be set
        ' after DataSource is assigned; the column names used here and elsewhere are the
        ' DataTable's column names.
        dgv.DataSource = dt
        dgv.Columns("功能名称").Width = 300
        dgv.Columns("快捷键").Width = 150
        dgv.Columns("显示方式").Width = 150
        dgv.Columns("显示文字").Width = 300
    End Sub
    ''' <summary>
    ''' Returns True only when every row was written. It returns False, without touching the
    ''' database, when two rows share a non-empty shortcut, and also returns False after a rollback
    ''' if any database step throws.
    ''' </summary>
    Private Function write_LS_ButtonAndMenu() As Boolean
        Dim strSql As String = ""
        Dim ReturnValue As Boolean
        Try
            Dim MyKey As String = ""
            ' Compares each row only with the rows after it, so each pair is checked once. Empty
            ' shortcuts are skipped, so any number of rows may have no key. For example, rows 新增会员
            ' and 新增商品 both set to Ctrl + N stop the save at the first pair found and name both
            ' rows in the message; "ctrl + n" would also match, because of Option Compare Text.
            For i1 As Integer = 0 To dgv.Rows.Count - 1
                MyKey = dgv.Rows(i1).Cells("快捷键").Value.ToString()
                If MyKey <> "" Then

                    For j2 As Integer = i1 + 1 To dgv.Rows.Count - 1
                        If MyKey = dgv.Rows(j2).Cells("快捷键").Value.ToString() Then
                            MessageBox.Show("保存失败！" & vbNewLine & "【" & dgv.Rows(i1).Cells("功能名称").Value.ToString() _
                                            & "】与【" & dgv.Rows(j2).Cells("功能名称").Value.ToString() _
                                             & "】的快捷键相同，请修改快捷键，设置为不同的快捷键！")
                            Return False
                        End If
                    Next
                End If
            Next

            ' The table is fully replaced: every old row is deleted and every grid row is
            ' reinserted. The delete and inserts sit between BeginTransaction and Commit, and the
            ' Catch calls Rollback.
            CNsys.BeginTransaction()
            CNsys.RunSql("delete * from [零售功能设置]")
            For Each dr As DataGridViewRow In dgv.Rows
                ' Each value has & "" appended so Nothing or DBNull becomes an empty string.
                ' Single quotes are doubled so text such as A'B is stored as the literal 'A''B'.
                strSql = "insert into  [零售功能设置] (功能名称,快捷键,显示方式,显示文字) " _
                    & "values ('" & Replace(dr.Cells("功能名称").Value & "", "'", "''") & "','" & Replace(dr.Cells("快捷键").Value & "", "'", "''") &
                    "','" & Replace(dr.Cells("显示方式").Value & "", "'", "''") & "','" & Replace(dr.Cells("显示文字").Value & "", "'", "''") & "')"
                CNsys.RunSql(strSql)
            Next
            CNsys.Commit()
            ReturnValue = True
        Catch ex As Exception
            CNsys.Rollback()
            MessageBox.Show("保存零售参数失败！" & vbNewLine & ex.Message, "错误", _
                            MessageBoxButtons.OK, MessageBoxIcon.Stop)
            ReturnValue = False
        End Try
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Overlays stored settings onto the rows built by Dgv_Init, running one query per grid row
    ''' keyed on 功能名称. Rows with no stored record keep their defaults; only the first matching
    ''' record is read; stored records whose name is not in the grid are ignored. Errors are shown
    ''' in a message box, and rows already filled keep their loaded values.
    ''' </summary>
    Private Sub Dgv_Load()
        Dim strSql As String = ""
        Dim CnReader As OleDbDataReader = Nothing
        Try

            For Each dr As DataGridViewRow In dgv.Rows
                strSql = "select * from  零售功能设置 where 功能名称='" & Replace(dr.Cells("功能名称").Value & "", "'", "''") & "'"
                ' The previous row's reader is closed before RunSql fills CnReader again, so at
                ' most one reader is open at a time; the Finally closes the last one.
                If Not (IsNothing(CnReader)) Then
                    CnReader.Close()
                End If
                CNsys.RunSql(strSql, CnReader)
                If CnReader.HasRows = True Then
                    CnReader.Read()
                    ' Database values are copied as they are, so a null field puts DBNull in the
                    ' cell, and the later .ToString calls turn that into an empty string.
                    dr.Cells("快捷键").Value = CnReader("快捷键")
                    dr.Cells("显示方式").Value = CnReader("显示方式")
                    dr.Cells("显示文字").Value = CnReader("显示文字")
                End If
            Next


        Catch ex As Exception
            MessageBox.Show("读取零售参数失败！" & vbNewLine & ex.Message)
        Finally
            If Not (IsNothing(CnReader)) Then
                CnReader.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Overlays the matching editor on the newly current cell and hides the others. If CurrentCell
    ''' is Nothing, for example while the grid is being rebound, the first line throws and the empty
    ''' Catch leaves the editors as they were.
    ''' </summary>
    Private Sub DGV_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgv.CurrentCellChanged
        Try


            Dim iPosition As Integer = dgv.CurrentCell.ColumnIndex

            Select Case iPosition

                ' Select Case compares against column indexes read at run time, so reordering the
                ' columns in Dgv_Init does not break this mapping. GetCellDisplayRectangle with
                ' True returns only the visible part of the cell, so the editor matches what is on
                ' screen.
                Case dgv.Columns("快捷键").Index

                    Dim rect As System.Drawing.Rectangle = dgv.GetCellDisplayRectangle(dgv.CurrentCell.ColumnIndex, _
                                                                                        dgv.CurrentCell.RowIndex, True)
                    Dim strSet_快捷键 As String = dgv.CurrentCell.Value.ToString
                    ' Setting Text to a value that matches an item changes the selection, so
                    ' SelectedIndexChanged writes the same value back to the current cell.
                    CmbShortCutKeys.Text = dgv.CurrentCell.Value.ToString
                    CmbShortCutKeys.Location = New Point(rect.Left, rect.Top)
                    CmbShortCutKeys.Width = rect.Width
                    CmbShortCutKeys.Height = rect.Height
                    CmbShortCutKeys.Font = dgv.DefaultCellStyle.Font
                    CmbShortCutKeys.Visible = True
                    CmbShortCutKeys.DropDownStyle = ComboBoxStyle.DropDownList
                    CmbShortCutKeys.Focus()
                    CmbDispMode.Visible = False
                    CmbDispText.Visible = False

                Case dgv.Columns("显示方式").Index

                    ' A cell with an empty display mode is treated as not configurable: all
                    ' editors are hidden and no combo box is offered.
                    If dgv.CurrentCell.Value.ToString = "" Then
                        CmbShortCutKeys.Visible = False
                        CmbDispMode.Visible = False
                        CmbDispText.Visible = False
                        Exit Sub

                    End If


                    Dim rect As System.Drawing.Rectangle = dgv.GetCellDisplayRectangle(dgv.CurrentCell.ColumnIndex, _
                                                                                        dgv.CurrentCell.RowIndex, True)
                    Dim strSet_快捷键 As String = dgv.CurrentCell.Value.ToString
                    CmbDispMode.Text = dgv.CurrentCell.Value.ToString
                    CmbDispMode.Location = New Point(rect.Left, rect.Top)
                    CmbDispMode.Width = rect.Width
                    CmbDispMode.Height = rect.Height
                    CmbDispMode.Font = dgv.DefaultCellStyle.Font
                    CmbDispMode.Visible = True
                    CmbDispMode.DropDownStyle = ComboBoxStyle.DropDownList
                    CmbDispMode.Focus()
                    CmbShortCutKeys.Visible = False
                    CmbDispText.Visible = False

                ' CmbDispText keeps the default editable drop-down style, unlike the other two, so
                ' free text can be typed. Its TextChanged handler copies every keystroke into the
                ' cell.
                Case dgv.Columns("显示文字").Index

                    Dim rect As System.Drawing.Rectangle = dgv.GetCellDisplayRectangle(dgv.CurrentCell.ColumnIndex, _
                                                                                        dgv.CurrentCell.RowIndex, True)
                    Dim strSet_快捷键 As String = dgv.CurrentCell.Value.ToString
                    CmbDispText.Text = dgv.CurrentCell.Value.ToString
                    CmbDispText.Location = New Point(rect.Left, rect.Top)
                    CmbDispText.Width = rect.Width
                    CmbDispText.Height = rect.Height
                    CmbDispText.Font = dgv.DefaultCellStyle.Font
                    CmbDispText.Visible = True
                    CmbDispText.Focus()
                    CmbShortCutKeys.Visible = False
                    CmbDispMode.Visible = False

                ' 功能名称 and any other column get no editor, so function names cannot be changed
                ' through these combo boxes.
                Case Else

                    CmbShortCutKeys.Visible = False
                    CmbDispMode.Visible = False
                    CmbDispText.Visible = False

            End Select
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Writes into whatever cell is current. This relies on DGV_CurrentCellChanged showing this
    ''' combo box only while a 快捷键 cell is current.
    ''' </summary>
    Private Sub CmbShortCutKeys_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbShortCutKeys.SelectedIndexChanged
        If IsNothing(dgv.CurrentCell) Then Exit Sub 'Cell未选中时退出

        dgv.CurrentCell.Value = CmbShortCutKeys.Text
    End Sub
    Private Sub CmbDispMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbDispMode.SelectedIndexChanged
        If IsNothing(dgv.CurrentCell) Then Exit Sub 'Cell未选中时退出

        dgv.CurrentCell.Value = CmbDispMode.Text
    End Sub
    ''' <summary>
    ''' Uses TextChanged rather than SelectedIndexChanged so typed text, not only list picks,
    ''' reaches the 显示文字 cell.
    ''' </summary>
    Private Sub CmbDispText_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbDispText.TextChanged
        If IsNothing(dgv.CurrentCell) Then Exit Sub 'Cell未选中时退出

        dgv.CurrentCell.Value = CmbDispText.Text
    End Sub
    ''' <summary>
    ''' The editors are positioned absolutely, so after a scroll they would float over the wrong
    ''' cell. Hiding them forces the user to re-enter a cell, which repositions the editor.
    ''' </summary>
    Private Sub dgv_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles dgv.Scroll
        CmbShortCutKeys.Visible = False
        CmbDispMode.Visible = False
        CmbDispText.Visible = False
    End Sub
    ''' <summary>
    ''' A column width change moves cell boundaries for the same reason, so the editors are hidden
    ''' rather than left misaligned.
    ''' </summary>
    Private Sub dgv_ColumnWidthChanged(ByVal sender As Object, _
                ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) _
                Handles dgv.ColumnWidthChanged
        CmbShortCutKeys.Visible = False
        CmbDispMode.Visible = False
        CmbDispText.Visible = False
    End Sub

    ''' <summary>
    ''' One handler serves four browse buttons and picks the target text box by comparing the
    ''' sender's Name. If the dialog is cancelled, it returns an empty string and the text box keeps
    ''' its previous path.
    ''' </summary>
    Private Sub btnselect_input_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselect_input.Click, btnselect_NoFind.Click, btnselect_opencash.Click, btnselect_jywc.Click
        Dim strSoundFileName As String
        strSoundFileName = Select_Sound_FileName()
        If strSoundFileName <> "" Then
            Dim sender_name As String = CType(sender, Button).Name
            If sender_name = btnselect_input.Name Then
                txtSoundFileName_input.Text = strSoundFileName

            ElseIf sender_name = btnselect_NoFind.Name Then
                txtSoundFileName_NoFind.Text = strSoundFileName

            ElseIf sender_name = btnselect_opencash.Name Then
                txtSoundFileName_opencash.Text = strSoundFileName

            ElseIf sender_name = btnselect_jywc.Name Then
                txtSoundFileName_jywc.Text = strSoundFileName

            End If

        End If

    End Sub
    ''' <summary>
    ''' Opens a dialog limited to .wav files, starting in the application folder. It returns the
    ''' chosen path on OK and an empty string otherwise, and the dialog's result is compared as an
    ''' integer with DialogResult.OK.
    ''' </summary>
    Private Function Select_Sound_FileName() As String
        Dim dlg As New OpenFileDialog
        dlg.InitialDirectory = Application.StartupPath
        dlg.Filter = "声音文件 *.wav|*.wav"
        dlg.FilterIndex = 1
        Dim ReturnValue As Integer = dlg.ShowDialog()
        dlg.Dispose()
        If ReturnValue = DialogResult.OK Then
            Return dlg.FileName
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' One handler serves four test buttons. It reads the path from the text box that pairs with
    ''' the sender, rejects an empty path or a file that File.Exists cannot find, and only then
    ''' plays it through PlaySound_Fn.
    ''' </summary>
    Private Sub btntest_input_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btntest_input.Click, btntest_NoFind.Click, btntest_opencash.Click, btntest_jywc.Click
        Dim strSoundFileName As String = ""
        Dim sender_name As String = CType(sender, Button).Name
        If sender_name = btntest_input.Name Then
            strSoundFileName = txtSoundFileName_input.Text

        ElseIf sender_name = btntest_NoFind.Name Then
            strSoundFileName = txtSoundFileName_NoFind.Text

        ElseIf sender_name = btntest_opencash.Name Then
            strSoundFileName = txtSoundFileName_opencash.Text

        ElseIf sender_name = btntest_jywc.Name Then
            strSoundFileName = txtSoundFileName_jywc.Text

        End If

        If strSoundFileName = "" Then
            MessageBox.Show("请先选择一个声音文件！")
            Exit Sub
        End If

        ' File.Exists also returns False for a malformed path or one the process cannot access, so
        ' those cases show the same not-found message.
        If Not System.IO.File.Exists(strSoundFileName) Then
            MessageBox.Show("文件不存在，请确认！")
            Exit Sub
        End If

        PlaySound_Fn(5, True, strSoundFileName)
    End Sub
    ''' <summary>
    ''' One handler serves seven member-prompt buttons. It matches the sender's Name to its paired
    ''' text box, refuses to play an empty prompt, and otherwise passes the text to PlaySound_Text.
    ''' </summary>
    Private Sub BtnSoundText_Hy_input_hykh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSoundText_Hy_input_hykh.Click _
        , BtnSoundText_Hy_chgpass_1th.Click, BtnSoundText_Hy_chgpass_2th.Click, BtnSoundText_Hy_2th_pass_no_samp.Click, BtnSoundText_Hy_chgpass_success.Click, BtnSoundText_Hy_input_pass.Click, BtnSoundText_Hy_input_pass_err.Click
        Dim strSoundText As String = ""
        Dim sender_name As String = CType(sender, Button).Name
        If sender_name = BtnSoundText_Hy_input_hykh.Name Then
            strSoundText = txtSoundText_Hy_input_hykh.Text

        ElseIf sender_name = BtnSoundText_Hy_input_pass.Name Then
            strSoundText = txtSoundText_Hy_input_pass.Text

        ElseIf sender_name = BtnSoundText_Hy_input_pass_err.Name Then
            strSoundText = txtSoundText_Hy_input_pass_err.Text

        ElseIf sender_name = BtnSoundText_Hy_chgpass_1th.Name Then
            strSoundText = txtSoundText_Hy_chgpass_1th.Text

        ElseIf sender_name = BtnSoundText_Hy_chgpass_2th.Name Then
            strSoundText = txtSoundText_Hy_chgpass_2th.Text
        ElseIf sender_name = BtnSoundText_Hy_2th_pass_no_samp.Name Then
            strSoundText = txtSoundText_Hy_2th_pass_no_samp.Text

        ElseIf sender_name = BtnSoundText_Hy_chgpass_success.Name Then
            strSoundText = txtSoundText_Hy_chgpass_success.Text

        End If

        If strSoundText = "" Then
            MessageBox.Show("请先录入声音文字！")
            Exit Sub
        End If

        PlaySound_Text(strSoundText, True)
    End Sub
#End Region

End Class
