' Edits product records in bulk through one grid. On Shown, Find_sp loads an empty query, and the
' search button or a key press in the condition control loads a filtered one. Each load replaces
' the grid's DataTable, adds 200 blank rows and rebinds it through CLass_Dgv. CellEnter places a
' picker button in lookup columns, and CellValidating checks typed values. A row counts as changed
' when its 序号 cell is painted edit_NewBack_color, the only signal Save reads. Save validates the
' changed rows, then adds, changes or deletes each one through SP inside one transaction, keyed by
' the 原商品编号 column that holds each row's number from its last load or save.
Option Compare Text

Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Windows.Forms
Imports WindowsApplication1.MyVal.Mdl_全局常量
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyYgxx

Public Class frmdoc_table_input
    ''' <summary>
    ''' Binds Dt to DGV, adds the 序号 row-number column and renumbers it after rows are copied.
    ''' </summary>
    Private CLass_Dgv As New Class_SQLRD_DT_DGV
    ''' <summary>
    ''' Replaced by a new table on every Find_sp, so any unsaved edits are discarded when the grid
    ''' reloads.
    ''' </summary>
    Private Dt As New DataTable
    Private Cur_Find_Type As String = "sql"
    ''' <summary>
    ''' One picker button shared by all cells; CellEnter moves it into the entered cell, and
    ''' scrolling or a finished pick hides it.
    ''' </summary>
    Private BtnSelect_Cpbh As New Button
    ''' <summary>
    ''' Text of the current cell as it was when the cell was entered.
    ''' </summary>
    Public Sou_Dgv_Val As String = ""
    ''' <summary>
    ''' Holds the field set that Write_xx_To_SP fills for one row; its SP_Add, SP_Chg and SP_Del
    ''' calls write that row to the database.
    ''' </summary>
    Private SP As New Class_SP
    Private YwDjTable As New Class_Ywdj_Table
    ''' <summary>
    ''' The back color of a row's 序号 cell is the change flag: Save processes rows with exactly this
    ''' color and skips every other row.
    ''' </summary>
    Private edit_NewBack_color As Color = Color.Red
    ''' <summary>
    ''' Captured from row 0 after each load and used by Save to repaint all rows as unchanged.
    ''' </summary>
    Private edit_SouBack_color As Color

    ''' <summary>
    ''' Creates the picker button in code rather than in the designer and sets up the grid so cells
    ''' are edited directly and rows can't be added or deleted by the user.
    ''' </summary>
    Public Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        Call SetIcon(Me)
        ' 在 InitializeComponent() 调用之后添加任何初始化。

        BtnSelect_Cpbh.Image = My.Resources.放大镜
        BtnSelect_Cpbh.Location = New System.Drawing.Point(314, 13)
        BtnSelect_Cpbh.Margin = New System.Windows.Forms.Padding(4)
        BtnSelect_Cpbh.Name = "BtnSelect_cpbh"
        BtnSelect_Cpbh.Size = New System.Drawing.Size(32, 26)
        BtnSelect_Cpbh.TabIndex = 2
        BtnSelect_Cpbh.UseVisualStyleBackColor = True
        BtnSelect_Cpbh.Visible = False
        ' The handler takes no parameters, so it is attached with a relaxed delegate.
        AddHandler BtnSelect_Cpbh.Click, AddressOf BtnSelect_Cpbh_Click

        DGV.EditMode = DataGridViewEditMode.EditOnEnter   '录入状态下直接单击单元格录入
        DGV.AllowUserToAddRows = False
        DGV.AllowDrop = True
        DGV.AllowUserToAddRows = False
        ' A product is never deleted by removing its row; Save deletes it when both number and
        ' name are cleared while 原商品编号 still holds the old number.
        DGV.AllowUserToDeleteRows = False '取消允许删除行功能
        DGV.AllowUserToOrderColumns = True '允许按列排序
        DGV.AllowUserToResizeColumns = True
        DGV.AllowUserToResizeRows = False

    End Sub
    ''' <summary>
    ''' The form needs all three rights at once. Plain Or evaluates every check, and the form closes
    ''' if any one fails.
    ''' </summary>
    Private Sub frmadd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '权限判断
        If OC_Check_Ygqx("增加商品", False, "") = False Or _
            OC_Check_Ygqx("更改商品", False, "") = False Or _
            OC_Check_Ygqx("删除商品", False, "") = False Then
            MessageBox.Show("需要【增加商品】【更改商品】【删除商品】的权限！")
            Me.Close()
            Return
        End If

        Call Fill_Uc_Find_windows_Sp(Me.UC_find_windows_sp1) '填充条件控件
        ' Called once by hand so Pan_find is sized even before the first Resize event.
        Call UC_find_windows_sp1_Resize(Me, Nothing)
    End Sub
    Private Sub UC_find_windows_sp1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UC_find_windows_sp1.Resize
        ' Keeps the search panel exactly tall enough to reach the condition control's bottom edge.
        Me.Pan_find.Height = Me.UC_find_windows_sp1.Height + Me.UC_find_windows_sp1.Top
    End Sub
    ''' <summary>
    ''' Every key that reaches the condition control's KeyDown runs a new query and replaces the
    ''' grid.
    ''' </summary>
    Private Sub UC_find_windows_sp1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UC_find_windows_sp1.KeyDown
        Cur_Find_Type = "sql"
        Find_sp(Cur_Find_Type)
    End Sub

    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Cur_Find_Type = "sql"
        Call Find_sp(Cur_Find_Type)
    End Sub

    ''' <summary>
    ''' Picks a value for the current cell by column name. List columns open frmselect_cmb filled by
    ''' the matching Fill_ helper, category opens the frmlb tree with editing off, and picture path
    ''' opens a file dialog. A cancelled pick leaves the cell as it was. 季节 shows the button in
    ''' CellEnter but has no branch here, so clicking it only ends the edit and hides the button.
    ''' </summary>
    Private Sub BtnSelect_Cpbh_Click()
        Dim Sysval_Column As String = Me.DGV.Columns(Me.DGV.CurrentCell.ColumnIndex).Name
        If Sysval_Column = "类别" Then '如果是类别
            Dim mfrmlb As New frmlb
            ' A new form is never Nothing here, so this guard only matters if the constructor
            ' disposes the form.
            If mfrmlb Is Nothing OrElse mfrmlb.IsDisposed = True Then Return
            mfrmlb.Set_Item_Type = "商品"
            mfrmlb.Allow_Edit = False
            If mfrmlb.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.DGV.CurrentCell.Value = mfrmlb.Get_SelectNode_Text
            End If
            mfrmlb.Dispose()


        ElseIf Sysval_Column = "单位" Then '单位
            Dim mfrmselect_cmb As New frmselect_cmb
            Call Fill_Dw(mfrmselect_cmb.cmbmc)

            If mfrmselect_cmb.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.DGV.CurrentCell.Value = mfrmselect_cmb.cmbmc.Text
            End If
            mfrmselect_cmb.Dispose()

        ElseIf Sysval_Column = "货架号" Then '货架号
            Dim mfrmselect_cmb As New frmselect_cmb
            Call Fill_Hjh(mfrmselect_cmb.cmbmc)

            If mfrmselect_cmb.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.DGV.CurrentCell.Value = mfrmselect_cmb.cmbmc.Text
            End If
            mfrmselect_cmb.Dispose()

        ElseIf Sysval_Column = "颜色" Then '颜色
            Dim mfrmselect_cmb As New frmselect_cmb
            Call Fill_Ys(mfrmselect_cmb.cmbmc)

            If mfrmselect_cmb.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.DGV.CurrentCell.Value = mfrmselect_cmb.cmbmc.Text
            End If
            mfrmselect_cmb.Dispose()
        ElseIf Sysval_Column = "尺码" Then '尺码
            Dim mfrmselect_cmb As New frmselect_cmb
            Call Fill_Cm(mfrmselect_cmb.cmbmc)

            If mfrmselect_cmb.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.DGV.CurrentCell.Value = mfrmselect_cmb.cmbmc.Text
            End If
            mfrmselect_cmb.Dispose()

        ElseIf Sysval_Column = "产地" Then
            Dim mfrmselect_cmb As New frmselect_cmb
            Call Fill_Cd(mfrmselect_cmb.cmbmc)

            If mfrmselect_cmb.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.DGV.CurrentCell.Value = mfrmselect_cmb.cmbmc.Text
            End If
            mfrmselect_cmb.Dispose()
        ElseIf Sysval_Column = "品牌" Then
            Dim mfrmselect_cmb As New frmselect_cmb
            Call Fill_Pp(mfrmselect_cmb.cmbmc)

            If mfrmselect_cmb.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.DGV.CurrentCell.Value = mfrmselect_cmb.cmbmc.Text
            End If
            mfrmselect_cmb.Dispose()
        ElseIf Sysval_Column = "其它属性" Then
            Dim mfrmselect_cmb As New frmselect_cmb
            Call Fill_Qtsx(mfrmselect_cmb.cmbmc)

            If mfrmselect_cmb.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.DGV.CurrentCell.Value = mfrmselect_cmb.cmbmc.Text
            End If
            mfrmselect_cmb.Dispose()
        ElseIf Sysval_Column = "图片路径" Then
            Dim fdlg As New OpenFileDialog
            ' The dialog starts from the cell's current text, which is empty for a blank row.
            fdlg.InitialDirectory = Me.DGV.CurrentCell.Value.ToString
            fdlg.Filter = "图片文件|*.jpg;*.bmp;*.gif;*.png"
            fdlg.FilterIndex = 1
            If fdlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Me.DGV.CurrentCell.Value = fdlg.FileName
            Else
                ' Cancelling the file dialog returns before EndEdit, so the button stays visible
                ' in the cell.
                Exit Sub
            End If

        End If
        Me.DGV.EndEdit()
        Me.BtnSelect_Cpbh.Hide()
    End Sub

    ''' <summary>
    ''' Clearing DGV.Controls removes the picker button from the previously entered cell before it
    ''' is placed again.
    ''' </summary>
    Private Sub DGV_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellEnter
        '在这里生成一个放大按钮
        Me.DGV.Controls.Clear()
        ' Header cells have index -1, so entering them shows no button.
        If e.ColumnIndex = -1 Or e.RowIndex = -1 Then Exit Sub
        Me.Sou_Dgv_Val = Me.DGV.CurrentCell.Value.ToString
        Dim sysval_Column As String = Me.DGV.Columns(e.ColumnIndex).Name
        If sysval_Column = "类别" Or _
            sysval_Column = "单位" Or _
            sysval_Column = "货架号" Or _
            sysval_Column = "产地" Or _
            sysval_Column = "品牌" Or _
            sysval_Column = "其它属性" Or _
            sysval_Column = "图片路径" Or _
            sysval_Column = "颜色" Or _
            sysval_Column = "尺码" Or _
            sysval_Column = "季节" Then

            Dim R As Rectangle = Nothing
            ' Example: a cell rectangle with Left 200 and Width 100 puts the 32-pixel button at x
            ' = 200 + 100 - 32 = 268, as tall as the cell.
            R = Me.DGV.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, True)
            Me.DGV.Controls.Add(Me.BtnSelect_Cpbh) '把按钮加入dgv控件集中
            Me.BtnSelect_Cpbh.SetBounds(R.Left + R.Width - Me.BtnSelect_Cpbh.Width, R.Top, Me.BtnSelect_Cpbh.Width, R.Height)  '设置按钮在单元格中的位置
            Me.BtnSelect_Cpbh.Show() '显示按钮

        End If

    End Sub

    ''' <summary>
    ''' The button is placed at the cell's position when the cell is entered and does not follow the
    ''' grid when it scrolls, so it is hidden instead.
    ''' </summary>
    Private Sub DGV_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DGV.Scroll
        Me.BtnSelect_Cpbh.Hide() '隐藏按钮
    End Sub

    ''' <summary>
    ''' Checks a value before it is committed. Ratio columns must lie between 0 and 1 inclusive,
    ''' amount columns may not exceed OC_Max_Val, and text columns are not checked. For numeric
    ''' columns the cleaned number is written back to the cell, and the row is painted as changed
    ''' only if the number differs from the old one.
    ''' </summary>
    Private Sub DGV_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        Try
            Dim sys_colnames As String = Me.DGV.Columns(e.ColumnIndex).Name
            ' 返点率_ is the alias Find_sp gives to the 返点率 field.
            If sys_colnames = "零售折扣" Or _
                sys_colnames = "最低零售折扣" Or _
                sys_colnames = "返点率_" Then '数字类型
                Try
                    Dim Val_N As Decimal = 0
                    ' An empty entry is saved as 0, not left blank.
                    If e.FormattedValue.ToString = "" Then
                        Val_N = 0
                    Else
                        If IsNumeric(e.FormattedValue.ToString) = False Then
                            e.Cancel = True
                            MsgBox("要求录入数字！", MsgBoxStyle.Information)
                            Exit Sub
                        End If
                        If CDec(e.FormattedValue.ToString) > 1 Or CDec(e.FormattedValue.ToString) < 0 Then
                            MsgBox("要求录入的值范围是（0 - 1 ) ，请检查！")
                            e.Cancel = True
                            Exit Sub
                        End If
                        Val_N = CDec(e.FormattedValue.ToString)
                    End If
                    Dim Val_S As Decimal = 0
                    ' A blank or non-numeric old value counts as 0. For example, typing 0 into a
                    ' blank row leaves it unmarked, while changing 0.8 to .85 marks it.
                    If IsNumeric(Me.DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString) Then Val_S = CDec(Me.DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString)
                    If Val_S <> Val_N Then
                        Me.DGV.Rows(e.RowIndex).Cells("序号").Style.BackColor = edit_NewBack_color
                    End If
                    Me.DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Val_N

                Catch ex As Exception
                    e.Cancel = True
                    MsgBox("要求录入数字！", MsgBoxStyle.Information)
                    Exit Sub
                End Try

            ElseIf sys_colnames = "库存下限" Or _
                sys_colnames = "库存上限" Or _
                Me.DGV.Columns(e.ColumnIndex).Name = "零售价" Or _
                Me.DGV.Columns(e.ColumnIndex).Name = "会员价" Or _
                Me.DGV.Columns(e.ColumnIndex).Name = "批发价" Or _
                Me.DGV.Columns(e.ColumnIndex).Name = "进货价" Or _
                Me.DGV.Columns(e.ColumnIndex).Name = "吊牌价" Or _
                Me.DGV.Columns(e.ColumnIndex).Name = "最后进货价" Or _
                Me.DGV.Columns(e.ColumnIndex).Name = "成本单价" Then


                Try
                    Dim Val_N As Decimal = 0
                    If e.FormattedValue.ToString = "" Then
                        Val_N = 0
                    Else

                        If IsNumeric(e.FormattedValue.ToString) = False Then
                            e.Cancel = True
                            MsgBox("要求录入数字！", MsgBoxStyle.Information)
                            Exit Sub
                        End If
                        ' Only an upper bound is tested here, so negative amounts pass.
                        If CDec(e.FormattedValue.ToString) > OC_Max_Val Then
                            MsgBox("您录入的数值过大，请检查！")
                            e.Cancel = True
                            Exit Sub

                        End If
                        Val_N = CDec(e.FormattedValue.ToString)
                    End If

                    Dim Val_S As Decimal = 0
                    If IsNumeric(Me.DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString) Then Val_S = CDec(Me.DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString)
                    If Val_S <> Val_N Then
                        Me.DGV.Rows(e.RowIndex).Cells("序号").Style.BackColor = edit_NewBack_color
                    End If
                    Me.DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Val_N

                Catch ex As Exception
                    e.Cancel = True
                    MsgBox("要求录入数字！", MsgBoxStyle.Information)
                    Exit Sub
                End Try

            Else '非数值类型的
                ' Option Compare Text makes this comparison ignore case, so changing only the
                ' letter case does not mark the row.
                If e.FormattedValue.ToString <> Me.DGV.CurrentCell.Value.ToString Then
                    Me.DGV.Rows(Me.DGV.CurrentCell.RowIndex).Cells("序号").Style.BackColor = edit_NewBack_color
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("录入失败！" + vbCrLf + ex.Message)
        End Try
    End Sub
    Private Sub DGV_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGV.MouseUp
        ' The menu appears only while BtnSave is enabled, so it can't be opened while
        ' btnsave_Click is saving.
        If e.Button = Windows.Forms.MouseButtons.Right And Me.BtnSave.Enabled = True Then
            Me.ContextMenuStrip_Edit.Show(MousePosition.X, MousePosition.Y)
        End If
    End Sub

    ''' <summary>
    ''' Builds the product query. With "sql" the condition comes from the condition control, and
    ''' with "outform_in_sqlstr" the caller passes it in. It then loads the rows, adds 200 blank
    ''' rows, binds the grid through CLass_Dgv and locks the system columns.
    ''' </summary>
    Private Sub Find_sp(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        Dim W_flag As Boolean = False
        Dim thisReader As OleDbDataReader = Nothing
        Dim Find_sp_str As String = ""
        Dim SpSqlstr As String = "select [商品编号],[款号],[条形码],[商品名称],[颜色],[尺码],[季节],[产地],[品牌],[类别],[单位],[库存下限],[库存上限]"
        SpSqlstr += ",[吊牌价],[零售价],[零售折扣],[最低零售折扣],[会员价],[批发价] ,[进货价],[最后进货价],[成本单价]"
        SpSqlstr += ",[返点商品],[返点率] as 返点率_, [积分商品],  [特价商品]"
        SpSqlstr += ",[货架号],[其它属性] "
        ' 原商品编号 repeats the key. Save uses it to choose add or change and as the old key for a
        ' change or delete.
        SpSqlstr += ",[商品简介],[图片路径],[停用],[建档时间],[最后变更时间],[最后进货时间],[最后销售时间],商品编号 as 原商品编号 "
        SpSqlstr += " from [新商品信息] "
        W_flag = False
        '------------初始条件
        Select Case Find_Type.ToLower
            Case "sql"
                Find_sp_str = Me.UC_find_windows_sp1.Get_SQLstr("", "")
                ' While Pan_state is hidden, disabled products are left out.
                If Me.UC_find_windows_sp1.Pan_state.Visible = False Then
                    Find_sp_str = Find_sp_str & " and [新商品信息].[停用] = false"
                End If
            Case "outform_in_sqlstr"
                Find_sp_str = Outform_in_Sqlstr
        End Select

        If Find_sp_str <> "" Then
            ' W_flag is still False here, so the condition always follows " where ". For example,
            ' "1=0" gives "... from [新商品信息]  where 1=0 order by 类别,商品编号".
            SpSqlstr = SpSqlstr & IIf(W_flag, " and ", " where ") & Find_sp_str
            W_flag = True
        End If
        SpSqlstr += " order by 类别,商品编号 "

        Cursor = Cursors.WaitCursor
        Try
            ' Internal loads, such as the blank-grid load, skip the wait prompt. Prompt_Proc_Close
            ' in Finally still runs for every load.
            If Find_Type.ToLower <> "outform_in_sqlstr" Then
                Call Prompt_Proc_Disp("软件正在处理，请稍等。。。")
                Application.DoEvents()
            End If

            ' RunSql hands the open reader back through its argument, and Dt.Load reads it.
            CNmain.RunSql(SpSqlstr.ToString, thisReader)
            Dim new_dt As New DataTable
            Dt = New DataTable
            Dt.Load(thisReader)

            '补足200空行
            For i As Integer = 1 To 200
                Dim dr As DataRow
                dr = YwDjTable.Dt_New_Dr(Dt)
                Dt.Rows.Add(dr)
            Next

            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_Dgv = Me.DGV
            ' No total row or summed columns. T_Add_NO makes OC_Dt_Add_No add the 序号 column that
            ' the rest of the form uses as the change flag, and it must run before OC_Dt_To_Dgv.
            CLass_Dgv.T_Sumcol_Text = ""
            CLass_Dgv.T_Sumcol_hjcols = New String() {}
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            ' Identifies this grid as form name plus grid name; btnprn_Click passes the same
            ' string.
            CLass_Dgv.T_table_Name = Me.Name & "." & Me.DGV.Name
            CLass_Dgv.OC_Dt_Add_No()
            CLass_Dgv.OC_Dt_To_Dgv() '将数据源中的数据传到控件中

            Call check_qx()

            If DGV.Rows.Count > 0 Then Me.DGV.Focus()

            ' The whole grid is made editable first. The original-key copy, row numbers and system
            ' timestamps are then locked, because Save never writes the timestamps and the key
            ' copy must stay as loaded.
            Me.DGV.ReadOnly = False
            '-------------------
            Me.DGV.Columns("原商品编号").ReadOnly = True
            Me.DGV.Columns("序号").ReadOnly = True
            Me.DGV.Columns("最后销售时间").ReadOnly = True
            Me.DGV.Columns("最后进货时间").ReadOnly = True
            Me.DGV.Columns("建档时间").ReadOnly = True
            Me.DGV.Columns("最后变更时间").ReadOnly = True

            ' Row 0 always exists because of the blank rows. Its color is read before the editable
            ' columns are tinted.
            edit_SouBack_color = DGV.Rows.Item(0).Cells("序号").Style.BackColor
            YwDjTable.Dgv_Set_Allow_Edit_Col_BackColor(Me.DGV)

        Catch ex As Exception
            MsgBox("查询失败！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)

        Finally
            Call Prompt_Proc_Close() '关闭等待。。。
            ' The reader is closed even when the query or load fails.
            If IsNothing(thisReader) = False Then thisReader.Close()
            Cursor = Cursors.Default

        End Try

    End Sub
    ''' <summary>
    ''' Hands the purchase and cost price columns, and the stock quantity columns, to Set_DGV_YgQx,
    ''' which applies the user's rights to them.
    ''' </summary>
    Private Sub check_qx()
        Dim cols_ArrayList() As String = {"进货价", "最后进货价", "成本单价"}
        Dim cols_ArrayList_Z() As String = {"库存数", "报损数", "库存小计"}
        Set_DGV_YgQx(DGV, cols_ArrayList, cols_ArrayList_Z)
    End Sub

    ''' <summary>
    ''' The condition 1=0 matches no row, so the form opens with only the 200 blank rows.
    ''' </summary>
    Private Sub frmdoc_table_input_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        '初始化一个空白表
        Find_sp("outform_in_sqlstr", "1=0")
    End Sub
    ''' <summary>
    ''' Works in two passes over rows marked as changed. Pass one validates each row and creates
    ''' missing categories. Pass two runs in one transaction and adds, changes or deletes each row.
    ''' Any failure returns False, and Finally rolls back while ok is still True. Example: a row
    ''' with 原商品编号 A01 and number and name both cleared is skipped in pass one and deleted as A01 in
    ''' pass two. A row with no 原商品编号 and number B02 with a name is added.
    ''' </summary>
    Private Function Save() As Boolean
        Dim mdl_gys As New Class_GYS
        Save = False
        Dim Ls_Spbh As String = ""
        Dim ls_spmc As String = ""
        Dim ls_dw As String = ""
        Dim Ls_Lb As String = ""


        Dim ok As Boolean
        Dim ls_sys_spbh As String = ""

        Try
            '检查要添加的分类是否存在

            Me.Cursor = Cursors.WaitCursor
            For Each dgvr As DataGridViewRow In Me.DGV.Rows
                If dgvr.Cells("序号").Style.BackColor <> edit_NewBack_color Then
                    Continue For
                End If

                Ls_Spbh = dgvr.Cells("商品编号").Value.ToString
                ls_spmc = dgvr.Cells("商品名称").Value.ToString
                ls_dw = dgvr.Cells("单位").Value.ToString
                Ls_Lb = dgvr.Cells("类别").Value.ToString
                ls_sys_spbh = dgvr.Cells("原商品编号").Value.ToString

                ' Rows with both number and name empty skip the unit and category checks, so a
                ' delete needs only those two cells cleared.
                If Ls_Spbh = "" And ls_spmc = "" Then
                    Continue For
                ElseIf (Ls_Spbh = "" And ls_spmc <> "") Or _
                        (Ls_Spbh <> "" And ls_spmc = "") Then
                    MessageBox.Show("第 " & dgvr.Index + 1 & " 行的商品编号 、商品名称没有录入完整！" & vbCrLf & "如果要删除这个商品，请将商品编号、商品名称都清空！")
                    Return False
                ElseIf ls_dw = "" Then
                    MessageBox.Show("第 " & dgvr.Index + 1 & " 行的【单位】没有录入完整！")
                    Return False
                ElseIf Ls_Lb = "" Then
                    MessageBox.Show("第 " & dgvr.Index + 1 & " 行的【类别】没有录入完整！")
                    Return False
                End If

                '检查类别
                Dim F_LB_Flag As Boolean = False
                ' Category names are compared in upper case against the loaded list
                ' SysVal_Splb_name.
                For i As Integer = 0 To SysVal_Splb_name.GetUpperBound(0)
                    If Ls_Lb.ToUpper = SysVal_Splb_name(i).ToUpper Then
                        F_LB_Flag = True
                    End If
                Next
                If F_LB_Flag = False Then
                    If MessageBox.Show("第 " & dgvr.Index + 1 & " 行的类别:【" & Ls_Lb & "】在软件中不存在,您是要将此类别作为新类别添加吗？", "类别", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                        Return False
                    End If
                    ' The new category's order is the current count. With 5 names at indexes 0 to
                    ' 4 it gets 5. Quotes are doubled for SQL, and SysVal_read reloads the list so
                    ' later rows find it. This insert runs before BeginTransaction, so it stays
                    ' even if the save fails later.
                    CNmain.RunSql("insert into [类别] (顺序,类别,类别层次,项目) values (" & SysVal_Splb_name.GetUpperBound(0) + 1 & ",'" & Ls_Lb.Replace("'", "''") & "',1,'商品')")
                    SysVal_read("商品")
                End If
            Next

            ' ok stays True from here until Commit. Any early Return or exception therefore
            ' reaches Finally with ok True and rolls back.
            CNmain.BeginTransaction()
            ok = True
            For Each dgvr As DataGridViewRow In Me.DGV.Rows
                If dgvr.Cells("序号").Style.BackColor <> edit_NewBack_color Then
                    Continue For
                End If
                Ls_Spbh = dgvr.Cells("商品编号").Value.ToString
                ls_spmc = dgvr.Cells("商品名称").Value.ToString
                ls_dw = dgvr.Cells("单位").Value.ToString
                Ls_Lb = dgvr.Cells("类别").Value.ToString
                ls_sys_spbh = dgvr.Cells("原商品编号").Value.ToString

                ' Fully blank rows, including the key copy, are the padding rows and are never
                ' sent to SP.
                If Ls_Spbh = "" And ls_spmc = "" And ls_sys_spbh = "" Then Continue For
                Write_xx_To_SP(dgvr)

                ' The change uses the old key, so a product number can be changed in the grid.
                ' Clearing number and name deletes by the old key.
                If ls_sys_spbh <> "" Then '更改
                    If (Ls_Spbh = "" And ls_spmc = "") Then '删除
                        If SP.SP_Del(New String() {ls_sys_spbh}) = False Then
                            Return False
                        End If
                    Else '更改
                        If SP.SP_Chg(ls_sys_spbh, "表格式录入更改商品", False) = False Then
                            Return False
                        End If
                    End If
                Else '增加
                    If SP.SP_Add("表格式录入增加商品", True) = False Then
                        Return False
                    End If
                End If

            Next

            CNmain.Commit()
            ' Cleared after Commit so Finally does not roll back a committed save.
            ok = False
            MessageBox.Show("保存完成！")
            For Each dgvr As DataGridViewRow In Me.DGV.Rows
                ' Repaints every row with the color captured at load, which clears all change
                ' flags.
                dgvr.Cells("序号").Style.BackColor = edit_SouBack_color
            Next
            Return True

        Catch ex As Exception
            MessageBox.Show("保存失败！" + vbCrLf + ex.Message)
            Return False

        Finally
            Me.Cursor = Cursors.Default
            If ok = True Then CNmain.Rollback()

        End Try
    End Function

    ''' <summary>
    ''' Copies one grid row into SP.Spxx. Text passes through OC_Str_Rules, non-numeric numbers
    ''' become 0, and flag cells pass through OC_DbFiledVal_Ret_BooleanVal. Purchase and sale dates
    ''' and totals are not taken from the grid; they are set to empty or 0.
    ''' </summary>
    Private Sub Write_xx_To_SP(ByVal dr As DataGridViewRow)

        SP.Spxx.Spbh = OC_Str_Rules(dr.Cells("商品编号").Value.ToString)
        SP.Spxx.Khao = OC_Str_Rules(dr.Cells("款号").Value.ToString)
        SP.Spxx.Spmc = OC_Str_Rules(dr.Cells("商品名称").Value.ToString)
        SP.Spxx.Txm = OC_Str_Rules(dr.Cells("条形码").Value.ToString)
        SP.Spxx.Lb = OC_Str_Rules(dr.Cells("类别").Value.ToString)
        SP.Spxx.Ys = OC_Str_Rules(dr.Cells("颜色").Value.ToString)
        SP.Spxx.Cm = OC_Str_Rules(dr.Cells("尺码").Value.ToString)
        SP.Spxx.Dw = OC_Str_Rules(dr.Cells("单位").Value.ToString)
        SP.Spxx.Jj = OC_Str_Rules(dr.Cells("季节").Value.ToString)

        If IsNumeric(dr.Cells("零售价").Value.ToString) Then SP.Spxx.Lsj = CDec(dr.Cells("零售价").Value.ToString) Else SP.Spxx.Lsj = 0
        If IsNumeric(dr.Cells("会员价").Value.ToString) Then SP.Spxx.Hyj = CDec(dr.Cells("会员价").Value.ToString) Else SP.Spxx.Hyj = 0
        If IsNumeric(dr.Cells("批发价").Value.ToString) Then SP.Spxx.Pfj = CDec(dr.Cells("批发价").Value.ToString) Else SP.Spxx.Pfj = 0
        If IsNumeric(dr.Cells("进货价").Value.ToString) Then SP.Spxx.Jhj = CDec(dr.Cells("进货价").Value.ToString) Else SP.Spxx.Jhj = 0
        If IsNumeric(dr.Cells("吊牌价").Value.ToString) Then SP.Spxx.Dpj = CDec(dr.Cells("吊牌价").Value.ToString) Else SP.Spxx.Dpj = 0
        If IsNumeric(dr.Cells("零售折扣").Value.ToString) Then SP.Spxx.Lszk = CDec(dr.Cells("零售折扣").Value.ToString) Else SP.Spxx.Lszk = 0
        If IsNumeric(dr.Cells("最低零售折扣").Value.ToString) Then SP.Spxx.ZdLszk = CDec(dr.Cells("最低零售折扣").Value.ToString) Else SP.Spxx.ZdLszk = 0
        If IsNumeric(dr.Cells("返点率_").Value.ToString) Then SP.Spxx.Fdl = CDec(dr.Cells("返点率_").Value.ToString) Else SP.Spxx.Fdl = 0

        SP.Spxx.Jfsp_Flag = OC_DbFiledVal_Ret_BooleanVal(dr.Cells("积分商品").Value)
        SP.Spxx.Stop_Flag = OC_DbFiledVal_Ret_BooleanVal(dr.Cells("停用").Value)
        SP.Spxx.Fdsp_Flag = OC_DbFiledVal_Ret_BooleanVal(dr.Cells("返点商品").Value)
        SP.Spxx.Tjsp_Flag = OC_DbFiledVal_Ret_BooleanVal(dr.Cells("特价商品").Value)

        SP.Spxx.Cd = OC_Str_Rules(dr.Cells("产地").Value.ToString)
        SP.Spxx.Qtsx = OC_Str_Rules(dr.Cells("其它属性").Value.ToString)
        SP.Spxx.Pp = OC_Str_Rules(dr.Cells("品牌").Value.ToString)
        SP.Spxx.Hjh = OC_Str_Rules(dr.Cells("货架号").Value.ToString)

        If IsNumeric(dr.Cells("库存下限").Value.ToString) Then SP.Spxx.KcXx = CDec(dr.Cells("库存下限").Value.ToString) Else SP.Spxx.KcXx = 0
        If IsNumeric(dr.Cells("库存上限").Value.ToString) Then SP.Spxx.KcSx = CDec(dr.Cells("库存上限").Value.ToString) Else SP.Spxx.KcSx = 0
        If IsNumeric(dr.Cells("成本单价").Value.ToString) Then SP.Spxx.Cbj = CDec(dr.Cells("成本单价").Value.ToString) Else SP.Spxx.Cbj = 0
        If IsNumeric(dr.Cells("最后进货价").Value.ToString) Then SP.Spxx.Zhjhj = CDec(dr.Cells("最后进货价").Value.ToString) Else SP.Spxx.Zhjhj = 0

        If dr.Cells("图片路径").Value.ToString <> "" Then
            SP.Spxx.Pic_Path_Filename = dr.Cells("图片路径").Value.ToString
        Else
            SP.Spxx.Pic_Path_Filename = ""
        End If

        SP.Spxx.SPjj = dr.Cells("商品简介").Value.ToString
        SP.Spxx.Zhjhsj = ""
        SP.Spxx.Zhsalesj = ""
        SP.Spxx.TotalSaleSL = 0  '总销售量
        SP.Spxx.TotalJhSL = 0 '进货数量
        SP.Spxx.Kcsl = 0  '库存
        '------------------------
        ReDim Me.SP.KcTable(0)
        SP.KcTable(0).Spbh = ""
        ReDim SP.Storenamejg(0)
        SP.Storenamejg(0).Spbh = ""
        ReDim SP.Pfdj(0)
        SP.Pfdj(0).Spbh = ""
        ReDim SP.Jhdj(0)
        SP.Jhdj(0).Spbh = ""
        ReDim SP.Hyzk(0)
        SP.Hyzk(0).Spbh = ""
        ReDim SP.Zjm(0)
        SP.Zjm(0).Spbh = ""

    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        ' Disabling the button also blocks the right-click menu, which DGV_MouseUp shows only
        ' while BtnSave is enabled.
        BtnSave.Enabled = False
        If Save() = True Then
            ' After a successful save every row's key copy takes its current number, so later
            ' saves change these products under the new key. A deleted row gets an empty copy, is
            ' fully blank, and is skipped from then on.
            For Each dr As DataGridViewRow In Me.DGV.Rows
                dr.Cells("原商品编号").Value = dr.Cells("商品编号").Value
            Next
        End If

        BtnSave.Enabled = True
    End Sub

    Private Sub BtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHelp.Click
        Call Show_Help("表格式录入商品档案")
    End Sub


    Private Sub 查看产品ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看商品ToolStripMenuItem.Click
        Look_Doc()
    End Sub

    ''' <summary>
    ''' Opens the viewer for the number currently typed in the row, not the number it was loaded
    ''' with.
    ''' </summary>
    Private Sub Look_Doc()
        If Me.DGV.CurrentRow Is Nothing Then
            MsgBox("请先在表格中选中商品！", MsgBoxStyle.Information)
            Exit Sub
        End If
        SP.OPEN_window_SP_Look(Me.DGV.Rows(Me.DGV.CurrentRow.Index).Cells("商品编号").Value.ToString)
    End Sub
    Private Sub 清空表格ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 清空表格ToolStripMenuItem.Click
        If MessageBox.Show("您确认现在要清空表格吗？", "清空", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub
        ' Reloads the empty grid, discarding all rows and unsaved edits.
        Find_sp("outform_in_sqlstr", "1=0")
    End Sub

    Private Sub 插入空行ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 插入空行ToolStripMenuItem.Click
        ' Inserts one blank row at the current row's index.
        YwDjTable.Dgv_Insert_Empty_Row(Me.DGV, Me.DGV.CurrentRow.Index, 1)
    End Sub

    Private Sub 删除选中行ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除选中行ToolStripMenuItem.Click
        YwDjTable.Dgv_Del_Select_Row(Me.DGV)
    End Sub

    Private Sub 删除产品间的空行ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除产品间的空行ToolStripMenuItem.Click
        YwDjTable.Dgv_Del_Cp_Bettwen_Empty_Row(Me.DGV, "商品编号")
    End Sub

    Private Sub 删除所有空行ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除所有空行ToolStripMenuItem.Click
        YwDjTable.Dgv_Del_ALL_Empty_Row(Me.DGV, "商品编号", True)
    End Sub

    Private Sub 上移ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上移ToolStripMenuItem.Click
        YwDjTable.Dgv_Row_Move_Up(Me.DGV)
    End Sub

    Private Sub 下移ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 下移ToolStripMenuItem.Click
        YwDjTable.Dgv_Row_Move_Down(Me.DGV)
    End Sub

    ''' <summary>
    ''' Inserts a blank row, then copies every cell value and back color of the current row into the
    ''' row just above it. The current row then loses its key copy and, if it has a number or name,
    ''' is marked as changed, so Save adds it as a new product instead of changing the old one.
    ''' </summary>
    Private Sub 复制商品ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 复制商品ToolStripMenuItem.Click
        If Me.DGV.CurrentRow Is Nothing Then
            MsgBox("请先在表格中选中商品！", MsgBoxStyle.Information)
            Exit Sub
        Else
            YwDjTable.Dgv_Insert_Empty_Row(Me.DGV, Me.DGV.CurrentRow.Index, 1)
            Dim cur_row_index As Integer = Me.DGV.CurrentRow.Index
            Dim scr_dgr As DataGridViewRow = Me.DGV.CurrentRow
            For i As Integer = 0 To Me.DGV.Columns.Count - 1
                Me.DGV.Rows(cur_row_index - 1).Cells(i).Value = scr_dgr.Cells(i).Value
                Me.DGV.Rows(cur_row_index - 1).Cells(i).Style.BackColor = scr_dgr.Cells(i).Style.BackColor
            Next

            '不复制"原商品编号"
            Me.DGV.Rows(Me.DGV.CurrentRow.Index).Cells("原商品编号").Value = ""
            If Not (Me.DGV.Rows(Me.DGV.CurrentRow.Index).Cells("商品编号").Value.ToString = "" And Me.DGV.Rows(Me.DGV.CurrentRow.Index).Cells("商品名称").Value.ToString = "") Then
                Me.DGV.Rows(Me.DGV.CurrentRow.Index).Cells("序号").Style.BackColor = edit_NewBack_color
            End If

            '重写序号
            CLass_Dgv.OC_Dgv_XH_rewrite()
        End If

    End Sub

    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnedit.Click
        ' Shows the same edit menu as a right-click, at the mouse position.
        Me.ContextMenuStrip_Edit.Show(MousePosition.X, MousePosition.Y)
    End Sub

    Private Sub BtnDgvSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click
        ' Opens the grid settings dialog at the mouse position and disposes it when closed.
        Dim frm As New frmDgvMenu(Me, Me.DGV, "", Nothing, Nothing)
        frm.Left = MousePosition.X
        frm.Top = MousePosition.Y
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btnprn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        ' Prints the grid under the same form-and-grid name key that Find_sp gives CLass_Dgv.
        Dim frmprndgv As New frmprndgv(Me.DGV, Me.Name & "." & Me.DGV.Name, "商品", "")
        If frmprndgv Is Nothing OrElse frmprndgv.IsDisposed = True Then Exit Sub
        frmprndgv.ShowDialog()
        frmprndgv.Dispose()
    End Sub


End Class
