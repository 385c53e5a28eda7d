' Lets the user enter, view, edit and print an expense-payment document made of a header (date,
' settlement method, handler, invoice number, counterparty type) and a grid of category, amount
' and summary lines. Dgv_init builds the shared Dt table and binds it to DGV through Class_Dgv,
' and the floating combo cmbLB sits over the 费用类别 column for picking categories. Load_Dj fills the
' header and rows for an existing number and sets Sou_djbh. Save_dj reads Sou_djbh to choose
' between replacing the document (delete, then add, inside one transaction) and inserting it under
' a newly issued number. Cell validation keeps the total in txthjje up to date as amounts change,
' and Re_Cmp_JE derives the payable amount from it, while Prn_Dj packs the form into a DataSet for
' a FastReport template and then pads the grid back to Row_Num rows.
Option Compare Text
Option Explicit On

Imports System.Text
Imports System.Data
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx
Imports WindowsApplication1.MyDJBH
Imports WindowsApplication1.MyDJ
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.Fastreport_Prn
Public Class frmfyzc
    ''' <summary>
    ''' Number of blank rows a fresh grid gets, and the count that Load_Dj and Prn_Dj pad the grid
    ''' back up to.
    ''' </summary>
    Private Row_Num As Integer = 50
    ''' <summary>
    ''' One combo shared by every 费用类别 cell. my_Load adds it as a child of DGV, so its Location is
    ''' in grid coordinates; that is why it is placed with GetCellDisplayRectangle and hidden when
    ''' the grid scrolls or a column is resized.
    ''' </summary>
    Private WithEvents cmbLB As New ComboBox
    ''' <summary>
    ''' Load_Dj sets it to the loaded number, Clear_val resets it to empty, and Save_dj reads it to
    ''' choose between the edit path and the insert path.
    ''' </summary>
    Public Sou_djbh As String = "" '查找的单据号，用于判断录入窗口是新增单据，还是更改单据
    ''' <summary>
    ''' The column metadata arrays start with room for 101 entries. Dgv_init shrinks the name, type
    ''' and flag arrays to the 4 columns it uses; DGVCOL_Sort keeps its full size.
    ''' </summary>
    Private DGVCOL_name(100) As String
    Private DGVCOL_Type(100) As Type
    Private DGVCOL_DispFlag(100) As Boolean
    Private DGVCOL_Sort(100) As String
    ''' <summary>
    ''' Configured in Dgv_init, whose OC_Dt_To_Dgv call binds Dt to DGV.
    ''' </summary>
    Dim Class_Dgv As New Class_SQLRD_DT_DGV
    Private SqlStr As New StringBuilder
    ''' <summary>
    ''' Table bound to DGV. Each Dgv_init call replaces it, Load_Dj appends rows to it, and Prn_Dj
    ''' trims it and then pads it again.
    ''' </summary>
    Private Dt As New DataTable
    ''' <summary>
    ''' When Check_Qx_Flag is True and the view permission check fails, the form closes straight
    ''' away; passing False skips that check.
    ''' </summary>
    Public Sub New(Optional ByVal Check_Qx_Flag As Boolean = True)
        InitializeComponent()
        Call SetIcon(Me)
        If Check_Qx_Flag = True Then
            If OC_Check_Ygqx("费用支出_查看", True, "") = False Then Me.Close()
        Else

        End If
    End Sub

    ''' <summary>
    ''' Arrays are reference types, so callers receive the same array that Dgv_init fills and
    ''' resizes.
    ''' </summary>
    Public ReadOnly Property Get_DGVCOL_Name() As String()
        Get
            Return DGVCOL_name
        End Get
    End Property

    Public ReadOnly Property Get_DGVCOL_DispFlag() As Boolean()
        Get
            Return DGVCOL_DispFlag
        End Get
    End Property
    ''' <summary>
    ''' The prompt appears only while the form is editable (the save button is shown and enabled)
    ''' and at least one row has a category; answering No cancels the close.
    ''' </summary>
    Private Sub frmpf_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If BtnSave.Enabled = True And BtnSave.Visible = True Then
            Dim rowflag As Boolean = False
            For Each r As DataGridViewRow In DGV.Rows
                If r.Cells("费用类别").Value <> "" Then
                    rowflag = True
                    Exit For
                End If
            Next
            If rowflag = True Then
                If MsgBox("表格里已录入了记录，您确认要关闭吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' F5 triggers the find button, but only while that button is visible and enabled; Lock_All
    ''' hides it, which makes F5 do nothing.
    ''' </summary>
    Private Sub me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F5
                If BtnFind_dj.Visible = True And BtnFind_dj.Enabled = True Then
                    BtnFind_dj_Click(Me, Nothing)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Clear_val builds and binds the grid first, so the combo can be filled and attached to DGV as
    ''' a hidden child afterwards.
    ''' </summary>
    Private Sub my_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call Clear_val(False)
        Call Fill_Fylb(cmbLB)
        DGV.Controls.Add(cmbLB)
        cmbLB.Visible = False
    End Sub

    ''' <summary>
    ''' Once the grid scrolls, the combo's position no longer matches its cell, so it is hidden
    ''' until the current cell changes again.
    ''' </summary>
    Private Sub dgv_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DGV.Scroll
        cmbLB.Visible = False
    End Sub

    Private Sub dgv_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        cmbLB.Visible = False
    End Sub
    ''' <summary>
    ''' When the current cell is in the category column, the combo is sized to that cell's visible
    ''' rectangle, seeded with the cell text, shown and focused; any other column hides it. If
    ''' CurrentCell is Nothing or its Value is Nothing, the exception is swallowed and the combo
    ''' stays as it was.
    ''' </summary>
    Private Sub dgv_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.CurrentCellChanged
        If DGV.ReadOnly = True Then Exit Sub
        Try
            If DGV.Columns(DGV.CurrentCell.ColumnIndex).Name = "费用类别" Then
                Dim r As System.Drawing.Rectangle = DGV.GetCellDisplayRectangle(DGV.CurrentCell.ColumnIndex, DGV.CurrentCell.RowIndex, True)
                Dim cmbLB_Val As String = DGV.CurrentCell.Value.ToString
                ' Setting Text raises cmbLB_TextChanged, which writes the same text back into the
                ' cell.
                cmbLB.Text = DGV.CurrentCell.Value.ToString
                cmbLB.Location = New Point(r.Left, r.Top)
                cmbLB.Width = r.Width
                cmbLB.Height = r.Height
                cmbLB.Visible = True
                cmbLB.Focus()
            Else
                cmbLB.Visible = False
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Every change to the combo's text is written straight into the current cell, whether the user
    ''' typed it, picked it or code set it.
    ''' </summary>
    Private Sub cmbLB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLB.TextChanged
        DGV.CurrentCell.Value = cmbLB.Text
        ' With EditOnEnter the cell's own editor is still open under the combo; leaving the cell commits
        ' the editor's text, so it must hold the same text.
        If DGV.EditingControl IsNot Nothing Then DGV.EditingControl.Text = cmbLB.Text

    End Sub
    ''' <summary>
    ''' Applies permissions for a mode string. "查看" locks the form. "新增" without entry permission
    ''' closes the form and returns False. "更改" without change permission falls back to the locked
    ''' view. Any other string only gets the date check below and returns True. The date picker is
    ''' disabled first, whatever the mode, when the date-change permission is missing.
    ''' </summary>
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        If OC_Check_Ygqx("录入单据时制单日期允许更改", False, "") = False Then _
           Me.DTPrq.Enabled = False
        Select Case _Work_State_str
            Case "查看"
                Call Lock_All()

            Case "新增"
                If OC_Check_Ygqx("费用支出_录入", False, "") = False Then
                    MsgBox("权限不够:您没有【费用支出_录入】的权限！")
                    Me.Close()
                    Return False
                End If
            Case "更改"
                If OC_Check_Ygqx("费用支出_更改", False, "") = False Then
                    Call Lock_All()
                End If
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Read-only mode hides the save, find and clear buttons, disables the header inputs and makes
    ''' the grid read-only. Hiding save also makes FormClosing skip its prompt and makes Dgv_init
    ''' lock the grid.
    ''' </summary>
    Private Sub Lock_All()
        Me.BtnSave.Visible = False
        Me.BtnFind_dj.Visible = False
        Me.Btncls.Visible = False
        Me.DTPrq.Enabled = False
        Me.cmbjsfs.Enabled = False
        Me.cmbdjbz.Enabled = False
        Me.cmbjsr.Enabled = False
        Me.txtfpdh.Enabled = False
        Me.Optdwtype_gs.Enabled = False
        Me.Optdwtype_gys.Enabled = False
        Me.Optdwtype_kh.Enabled = False
        Me.Pangys.Enabled = False
        Me.Pankh.Enabled = False
        Me.Panjsje.Enabled = False
        Me.DGV.ReadOnly = True
    End Sub


    ''' <summary>
    ''' Resets the form for a new document. With Prompt_Flag set, confirmation is asked only when
    ''' the grid is bound and has rows. Clearing Sou_djbh makes the next save insert rather than
    ''' replace.
    ''' </summary>
    Private Sub Clear_val(ByVal Prompt_Flag As Boolean)
        If Prompt_Flag = True Then
            If IsNothing(DGV.DataSource) = False Then
                If DGV.Rows.Count > 0 Then
                    If MessageBox.Show("您确认要将当前窗口录入的内容清空吗？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If
        End If
        Call Dgv_init(Row_Num)
        Sou_djbh = ""

        ' Save_dj calls GetORSet_New_Djbh again with True for a new document and writes that
        ' result into Txtdjbh, so the number shown here is provisional.
        Me.Txtdjbh.Text = GetORSet_New_Djbh(YwDj_Type.Fyzc, False, True)
        Call Fill_Ywdjbz(cmbdjbz)
        Call Fill_JSFS(cmbjsfs, YwDj_Type.Fyzc, False)
        Call Fill_Yggh(cmbjsr)
        Me.DTPrq.Value = Now()
        Me.cmbdjbz.Text = ""
        Me.txtfpdh.Text = ""
        ' Reset to a formatted zero. Through txthjje_TextChanged this also recomputes the payable
        ' field.
        Me.txthjje.Text = 0.ToString(LOA_Str_dj_xsd)
        Me.txtStoreName.Text = OC_Curr_StoreName
        Me.txtgh.Text = OC_Curr_Gh
        Me.txtjqbh.Text = OC_Curr_jqbh
        Call Uc_kh1.Fill_Val(True, Nothing)
        Call Uc_Gys1.Fill_Val(True, Nothing)
        ' Load_Dj hides the type options that don't match the loaded document, so all three are
        ' shown again here. Checking the company option fires CheckedChanged, which hides the
        ' counterparty panels.
        Optdwtype_gs.Visible = True
        Optdwtype_gys.Visible = True
        Optdwtype_kh.Visible = True
        Optdwtype_gs.Checked = True
    End Sub
    ''' <summary>
    ''' Enter moves focus to the next control in tab order, including nested controls, wrapping
    ''' around at the end.
    ''' </summary>
    Private Sub focusmove_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs  _
        ) Handles DTPrq.KeyDown, cmbjsfs.KeyDown, txtfpdh.KeyDown, cmbdjbz.KeyDown _
        , cmbjsr.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
        End If
    End Sub


    ''' <summary>
    ''' Defines the column layout (序号 Integer, 费用类别 String, 金额 Decimal, 摘要 String) and builds a new
    ''' Dt with dgvrows numbered blank rows, then binds it. For example, Dgv_init(50) gives rows 序号
    ''' 1 to 50, each with an empty category and amount 0, while Load_Dj passes 0 and adds its own
    ''' rows.
    ''' </summary>
    Private Sub Dgv_init(ByVal dgvrows As Integer)
        Dim colnum As Integer = 0
        DGVCOL_name(colnum) = "序号" : DGVCOL_Type(colnum) = GetType(Integer) : DGVCOL_DispFlag(colnum) = True : DGVCOL_Sort(colnum) = "" : colnum += 1
        DGVCOL_name(colnum) = "费用类别" : DGVCOL_Type(colnum) = GetType(String) : DGVCOL_DispFlag(colnum) = True : DGVCOL_Sort(colnum) = "" : colnum += 1
        DGVCOL_name(colnum) = "金额" : DGVCOL_Type(colnum) = GetType(Decimal) : DGVCOL_DispFlag(colnum) = True : DGVCOL_Sort(colnum) = "" : colnum += 1
        DGVCOL_name(colnum) = "摘要" : DGVCOL_Type(colnum) = GetType(String) : DGVCOL_DispFlag(colnum) = True : DGVCOL_Sort(colnum) = ""

        ' colnum is 3 at this point, so the arrays keep indices 0 to 3. The loop below uses
        ' GetUpperBound, so it creates exactly those four columns.
        ReDim Preserve DGVCOL_name(colnum)
        ReDim Preserve DGVCOL_Type(colnum)
        ReDim Preserve DGVCOL_DispFlag(colnum)

        '创建DataTable对象的Colums
        Dt = New DataTable
        Dim I As Integer
        For I = 0 To DGVCOL_name.GetUpperBound(0)
            Dt.Columns.Add(DGVCOL_name(I), DGVCOL_Type(I))
        Next
        Dim Newdr As DataRow
        For I = 1 To dgvrows
            Newdr = Dt.NewRow
            Newdr("序号") = I
            Newdr("费用类别") = ""
            Newdr("金额") = 0
            Newdr("摘要") = ""
            Dt.Rows.Add(Newdr)
        Next
        Class_Dgv.T_Add_NO = True                   '加入序号列
        Class_Dgv.T_Dgv = DGV                           '待显示数据的Datagridview名称
        Class_Dgv.T_Dt = Dt                             '显示数据的DataTable, 如果不用本参数,则用SQLreader参数返回DataTable
        Class_Dgv.T_RowHeadersVisible = True           '显示前面的指示列
        Class_Dgv.T_SQLreader = Nothing                     '查询结果(SqlDataReader) 
        Class_Dgv.T_Sumcol_hjcols = New String() {} '要合计的列
        Class_Dgv.T_Sumcol_Text = ""                        '在合计列显示的文本
        Class_Dgv.T_table_Name = Me.Name & "." & DGV.Name
        Class_Dgv.T_DGVCOL_name = Get_DGVCOL_Name       '表格各列的名称
        Class_Dgv.T_DGVCOL_DispFlag = Get_DGVCOL_DispFlag '表格各列是否显示

        ' The loops below set sort mode and read-only flags on the columns as they stand after
        ' this binding call.
        Class_Dgv.OC_Dt_To_Dgv()

        DGV.ReadOnly = False
        ' Sorting is disabled so that row order stays in 序号 order; Prn_Dj's trailing trim and
        ' padding depend on that order.
        For I = 0 To DGV.Columns.Count - 1
            DGV.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        '锁定不可设置的列
        If BtnSave.Enabled = True And BtnSave.Visible = True Then
            For I = 0 To DGV.Columns.Count - 1
                Select Case DGV.Columns(I).Name
                    Case "费用类别", "金额", "摘要"
                        DGV.Columns(I).ReadOnly = False
                    Case Else
                        DGV.Columns(I).ReadOnly = True
                End Select
            Next
        Else
            DGV.ReadOnly = True
        End If
        Call Check_Qx()
    End Sub

    Private Sub Check_Qx()

    End Sub

    ''' <summary>
    ''' Loads a document by number into a grid rebuilt with zero rows. The header comes from the
    ''' first record only (AddRowF), each record adds one line, and the grid is then padded to
    ''' Row_Num rows. For example, 3 records fill rows 1 to 3 and blank rows 4 to 50 follow. It
    ''' returns False when the number is missing or an exception occurs, and the Finally block
    ''' closes the reader.
    ''' </summary>
    Public Function Load_Dj(ByVal Djbh As String) As Boolean
        Call Dgv_init(0)
        SqlStr = New StringBuilder
        SqlStr.Append("select * from 费用支出")
        ' Single quotes are doubled so the number can sit inside a SQL string literal.
        SqlStr.Append(" where [单据编号]='").Append(Replace(Djbh, "'", "''")).Append("'")
        Me.Cursor = Cursors.WaitCursor
        Dim Ret_Input_Val As New _Ret_Input_Val
        Dim Class_Kh As New Class_Kh
        Dim Drret As OleDbDataReader = Nothing
        Try
            CNmain.RunSql(SqlStr.ToString, Drret)
            If Drret.HasRows = False Then
                Me.Cursor = Cursors.Default
                MsgBox("单据编号不存在，读取单据失败！")
                Return False
            End If
            Dim I As Integer = 0
            Dim AddRowF As Boolean = False
            While Drret.Read
                If AddRowF = False Then
                    ' The stored unit type decides which option is checked and hides the other
                    ' two, so a loaded document's counterparty type cannot be switched. Company
                    ' documents also hide the settlement panel.
                    Select Case OC_DbFiledVal_Ret_StrVal(Drret("单位类型"))
                        Case "客户"
                            Optdwtype_kh.Checked = True
                            Call Uc_kh1.SetBh(Drret("单位类型_单位编号"))
                            Optdwtype_gs.Visible = False
                            Optdwtype_gys.Visible = False
                            Panjsje.Visible = True
                        Case "供应商"
                            Optdwtype_gys.Checked = True
                            Call Uc_Gys1.SetBh(Drret("单位类型_单位编号"))
                            Optdwtype_gs.Visible = False
                            Optdwtype_kh.Visible = False
                            Panjsje.Visible = True
                        Case Else
                            Optdwtype_gs.Checked = True
                            Optdwtype_kh.Visible = False
                            Optdwtype_gys.Visible = False
                            Panjsje.Visible = False
                    End Select
                    ' These text fields are assigned without the null helpers used for the amounts
                    ' below, so a DBNull in any of them raises an error that the Catch reports as
                    ' a failed load.
                    Me.Txtdjbh.Text = Drret("单据编号")
                    Sou_djbh = Me.Txtdjbh.Text
                    Me.txtgh.Text = Drret("制单人")
                    Me.cmbjsr.Text = Drret("经手人")
                    Me.txtjqbh.Text = Drret("机器编号")
                    Me.txtStoreName.Text = Drret("门店名称")
                    Me.cmbdjbz.Text = Drret("单据备注")
                    Me.DTPrq.Value = Drret("日期")
                    Me.cmbjsfs.Text = Drret("结算方式")
                    Me.txtfpdh.Text = Drret("发票单号")
                    Me.txthjje.Text = CDec(Drret("合计金额")).ToString(LOA_Str_dj_xsd)
                    Me.txtyfje.Text = OC_DbFiledVal_Ret_DecimalVal(Drret("已付款")).ToString(LOA_Str_dj_xsd)
                    Me.txtqlje.Text = OC_DbFiledVal_Ret_DecimalVal(Drret("去零")).ToString(LOA_Str_dj_xsd)
                    ' Setting total, paid and rounding each triggers Re_Cmp_JE. Because the stored
                    ' payable amount is assigned last, it overrides the recomputed value.
                    Me.txtyfzk.Text = OC_DbFiledVal_Ret_DecimalVal(Drret("应付款")).ToString(LOA_Str_dj_xsd)

                    AddRowF = True
                End If
                Dim NewDR As DataRow = Dt.NewRow
                I = I + 1
                NewDR("序号") = I
                NewDR("费用类别") = Drret("费用类别")
                NewDR("金额") = Drret("金额")
                NewDR("摘要") = Drret("摘要")
                Dt.Rows.Add(NewDR)
            End While
            For i2 As Integer = I + 1 To Row_Num
                Dim NewDR As DataRow = Dt.NewRow
                NewDR("序号") = i2
                NewDR("费用类别") = ""
                NewDR("金额") = 0.ToString(LOA_Str_dj_xsd)
                NewDR("摘要") = ""
                Dt.Rows.Add(NewDR)
            Next
            Me.DGV.DataSource = Dt
            ' A loaded document cannot be cleared from this form.
            Me.Btncls.Visible = False
            Return True
        Catch ex As Exception
            MsgBox("读取单据失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If IsNothing(Drret) = False Then Drret.Close()
        End Try
    End Function


    ''' <summary>
    ''' Checks each edited cell. A category must exist in the combo's list, or the user may add it.
    ''' An amount must be numeric and no larger than OC_Max_Val, and it updates the running total. A
    ''' summary is written through as typed.
    ''' </summary>
    Private Sub DGV_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        If DGV.ReadOnly = True Then Exit Sub
        Dim ColumnName As String = DGV.Columns(e.ColumnIndex).Name.ToString
        Select Case ColumnName
            Case "费用类别"
                ' An empty category skips the lookup and passes.
                If DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value <> "" Then
                    If Check_CMB_samp_strval(cmbLB, DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) = False Then : GoTo Flag_1 : End If
                End If
                ' Accepts the cell by copying the combo's text into it.
                DGV.CurrentCell.Value = cmbLB.Text
                Exit Sub
' On No, clearing the combo also clears the cell through TextChanged, and cancelling keeps focus
' in the cell. On Yes, the category list is edited through Set_Lb and reloaded, then checked
' again; if the category is still missing the cell is cleared and cancelled, and if it now exists
' the cell is left as it is.
Flag_1:         'New
                If MessageBox.Show("您录入的费用类别不存在，是否需要新增加这个类别？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                    cmbLB.Text = ""
                    e.Cancel = True
                    Exit Sub
                Else
                    Call Set_Lb("费用")
                    Call Fill_Fylb(cmbLB)
                    If Check_CMB_samp_strval(cmbLB, DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) = False Then
                        cmbLB.Text = ""
                        e.Cancel = True
                        Exit Sub
                    Else
                    End If
                End If
            Case "金额"
                Try
                    Dim dgv_val As Decimal = 0
                    ' An empty entry counts as 0.
                    If e.FormattedValue.ToString = "" Then
                        dgv_val = 0
                    Else
                        If IsNumeric(e.FormattedValue.ToString) = False Then
                            e.Cancel = True
                            MsgBox("要求录入数字！", MsgBoxStyle.Information)
                            Exit Sub
                        Else
                            ' The string is converted implicitly to Decimal; a value that
                            ' IsNumeric accepts but Decimal cannot hold lands in the Catch below.
                            dgv_val = e.FormattedValue.ToString
                        End If
                    End If
                    If dgv_val > OC_Max_Val Then
                        MsgBox("您录入的数值过大，请检查！")
                        e.Cancel = True
                        Exit Sub
                    End If

                    ' The total is adjusted by the difference between the cell's old and new
                    ' values. For example, if the total is 150.00 and the cell held 50, entering
                    ' 80 gives 150 - 50 + 80 = 180.00. Writing the new value into the cell before
                    ' the total changes is what lets a later edit of the same cell subtract the
                    ' right old value.
                    Dim befor_hjje As Decimal = 0
                    '计算合计金额
                    If IsNumeric(DGV.Rows(e.RowIndex).Cells("金额").Value) Then befor_hjje = DGV.Rows(e.RowIndex).Cells("金额").Value

                    DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = dgv_val
                    Me.txthjje.Text = (CDec(Me.txthjje.Text) - befor_hjje + dgv_val).ToString(LOA_Str_dj_xsd)
                Catch ex As Exception
                    e.Cancel = True
                    MsgBox("要求录入数字！", MsgBoxStyle.Information)
                    Exit Sub
                End Try
            Case "摘要"
                DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString
        End Select
    End Sub


    Private Sub Btncls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btncls.Click
        Call Clear_val(True)
    End Sub
    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        Call Prn_Dj("", False, "")
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' The button is disabled while saving so that repeated clicks cannot start a second save. A
    ''' non-empty result from Save_dj means success and clears the form for the next document; an
    ''' empty result keeps the inputs. The Finally block re-enables the button in every case.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Try
            Dim _Ret_str As String
            Try
                If BtnSave.Enabled = False Then Exit Sub
                BtnSave.Enabled = False
                _Ret_str = Save_dj()
                If _Ret_str <> "" Then
                    BtnSave.Enabled = True
                    Call Clear_val(False)
                End If
            Catch ex As Exception
                MsgBox("单据保存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            End Try

        Finally
            BtnSave.Enabled = True
        End Try

    End Sub
    ''' <summary>
    ''' Runs four checks in order: every row with a nonzero amount has a category, at least one
    ''' amount is nonzero, a settlement method is chosen, and the chosen customer or supplier
    ''' exists. The first failure shows a message and returns False. Rows with a category but a zero
    ''' amount pass here, and Save_dj skips them.
    ''' </summary>
    Private Function Check_Save() As Boolean
        Dim nono_item As Boolean = False
        For Each r As DataGridViewRow In DGV.Rows
            If r.Cells("金额").Value <> 0 And r.Cells("费用类别").Value = "" Then
                MessageBox.Show("第 " & r.Cells("序号").Value.ToString & " 行的类别没有录入！")
                Return False
            End If
            If r.Cells("金额").Value <> 0 Then
                nono_item = True
            End If
        Next
        If nono_item = False Then
            MsgBox("您还没有录入费用项目，不能保存！")
            Return False
        End If

        If cmbjsfs.Text = "" Then
            MessageBox.Show("您还没有选择结算方式！")
            cmbjsfs.Focus()
            Return False
        End If
        If Optdwtype_kh.Checked = True Then
            If Uc_kh1.Check_kh_Exist = False Then
                MessageBox.Show("您还没有选择客户！")
                Uc_kh1.cmbkh.Focus()
                Return False
            End If
        End If
        If Optdwtype_gys.Checked = True Then
            If Uc_Gys1.Check_gys_Exist = False Then
                MessageBox.Show("您还没有选择供应商！")
                Uc_Gys1.cmbgys.Focus()
                Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Returns the saved number, or "" when validation, the END_QCJZ or date check, the
    ''' confirmation or the store fails. Everything after BeginTransaction runs in one transaction:
    ''' an edit deletes the old rows under the same number and then adds the new set, so a failure
    ''' at any step rolls back both.
    ''' </summary>
    Private Function Save_dj() As String
        If Check_Save() = False Then Return ""
        If END_QCJZ(False) = False Then Return ""
        If Check_JZ_Date(Me.DTPrq.Value) = False Then Return ""
        Dim Djtype As String = YwDj_Type.Fyzc
        If Sou_djbh <> "" Then '有原始单据编号，也就是正在更改单据
            If MessageBox.Show("您确认要保存吗？", "保存", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                Return ""
            End If
        Else
            If MessageBox.Show("您确认要增加吗？", "增加", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                Return ""
            End If
        End If
        Djtype = YwDj_Type.Fyzc
        Me.Cursor = Cursors.WaitCursor
        Dim Class_SP As New Class_SP
        Dim Drret As OleDbDataReader = Nothing
        Dim Class_Kh As New Class_Kh
        CNmain.BeginTransaction()
        Try
            ' Edit path: the document keeps its original number, and its existing rows are deleted
            ' before they are re-added.
            If Sou_djbh <> "" Then '有原始单据编号，也就是正在更改单据
                Txtdjbh.Text = Sou_djbh
                If FYZCD_DEL(Txtdjbh.Text) = False Then
                    GoTo Flag_neraly_Err
                End If
            Else '没有原始单据编号，也就是增加新的单据

                Txtdjbh.Text = GetORSet_New_Djbh(Djtype, True, True)
            End If
            If Txtdjbh.Text = "" Then
                GoTo Flag_neraly_Err
            End If


            ' DJDATA starts empty (upper bound -1) and grows by one element for each row that is
            ' kept; every element repeats the header values.
            Dim DJDATA(-1) As _DJStruct_FYZCD
            Dim DJindex As Integer = -1
            For I As Integer = 0 To DGV.Rows.Count - 1
                ' A row is saved only if it has both a category and a nonzero amount.
                If DGV.Rows(I).Cells("费用类别").Value <> "" And DGV.Rows(I).Cells("金额").Value <> 0 Then
                    DJindex = DJindex + 1
                    ReDim Preserve DJDATA(DJindex)
                    If Optdwtype_kh.Checked = True Then
                        DJDATA(DJindex).DwType = "客户" : DJDATA(DJindex).DwType_Dwbh = Uc_kh1.GetBh
                    End If
                    If Optdwtype_gys.Checked = True Then
                        DJDATA(DJindex).DwType = "供应商" : DJDATA(DJindex).DwType_Dwbh = Uc_Gys1.GetBh
                    End If
                    If Optdwtype_gs.Checked = True Then
                        DJDATA(DJindex).DwType = "公司" : DJDATA(DJindex).DwType_Dwbh = ""
                    End If


                    ' Each amount is parsed only when its text is numeric, otherwise it is 0. The
                    ' payable amount defaults to the total when its field isn't numeric.
                    DJDATA(DJindex).hjje = 0 : If IsNumeric(Me.txthjje.Text) Then : DJDATA(DJindex).hjje = CDec(Me.txthjje.Text) : End If
                    DJDATA(DJindex).Fkje = 0 : If IsNumeric(Me.txtyfje.Text) Then : DJDATA(DJindex).Fkje = CDec(Me.txtyfje.Text) : End If
                    DJDATA(DJindex).Qlje = 0 : If IsNumeric(Me.txtqlje.Text) Then : DJDATA(DJindex).Qlje = CDec(Me.txtqlje.Text) : End If
                    DJDATA(DJindex).YFkje = DJDATA(DJindex).hjje : If IsNumeric(Me.txtyfzk.Text) Then : DJDATA(DJindex).YFkje = CDec(Me.txtyfzk.Text) : End If
                    ' Company documents are stored as fully paid, with no rounding and nothing
                    ' payable.
                    If Optdwtype_gs.Checked = True Then
                        DJDATA(DJindex).Fkje = DJDATA(DJindex).hjje
                        DJDATA(DJindex).Qlje = 0
                        DJDATA(DJindex).YFkje = 0
                    End If

                    DJDATA(DJindex).djbh = Txtdjbh.Text
                    DJDATA(DJindex).djbz = Me.cmbdjbz.Text
                    DJDATA(DJindex).zdr = Me.txtgh.Text
                    ' Store name and machine number come from the current session values, not from
                    ' the text boxes that Load_Dj filled.
                    DJDATA(DJindex).StoreName = OC_Curr_StoreName
                    DJDATA(DJindex).jsfs = Me.cmbjsfs.Text
                    DJDATA(DJindex).jsr = Me.cmbjsr.Text
                    DJDATA(DJindex).rq = Me.DTPrq.Value
                    DJDATA(DJindex).fpdh = Me.txtfpdh.Text

                    DJDATA(DJindex).zclb = DGV.Rows(I).Cells("费用类别").Value
                    DJDATA(DJindex).je = DGV.Rows(I).Cells("金额").Value
                    DJDATA(DJindex).bz = DGV.Rows(I).Cells("摘要").Value.ToString
                    DJDATA(DJindex).Jqbh = OC_Curr_jqbh
                End If
            Next
            If DJindex = -1 Then
                MessageBox.Show("没有记录需要保存！")
                GoTo Flag_neraly_Err
            End If

            ' The whole array is added in one call, and the transaction commits only after that
            ' call succeeds.
            If FYZCD_Add(DJDATA, True) = False Then GoTo Flag_neraly_Err
            CNmain.Commit()


            Me.Cursor = Cursors.Default
            MsgBox("保存操作完成！" & vbCrLf & vbCrLf & "单据编号:" & DJDATA(0).djbh)

            ' The print offer comes after the commit. Prn_Dj catches its own errors, so a printing
            ' failure does not affect the saved data.
            If MsgBox("您现在要打印当前单据吗？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Call Prn_Dj("", False, "")
            End If
            Return Txtdjbh.Text
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            CNmain.Rollback()
            MsgBox("单据保存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return ""
        Finally
            If IsNothing(Drret) = False Then Drret.Close()
        End Try
' Reached by GoTo from failures inside the transaction. It rolls back, closes the reader, resets
' the cursor and returns "". A Return inside the Try skips this label.
Flag_neraly_Err:
        CNmain.Rollback()
        If IsNothing(Drret) = False Then Drret.Close()
        Me.Cursor = Cursors.Default
        Return ""
    End Function

    ''' <summary>
    ''' Prints the current form from a DataSet of three tables whose names match the report
    ''' template. With _Edit_Flag set, the given template opens in the designer. Otherwise the
    ''' standard template is printed, either to _PrinterName or to a printer chosen in frmprndj. The
    ''' Finally block pads the grid back to Row_Num rows.
    ''' </summary>
    Public Sub Prn_Dj(Optional ByVal _PrinterName As String = "", Optional ByVal _Edit_Flag As Boolean = False, Optional ByVal _FrxFilename As String = "")
        Dim MyDataSet = New DataSet()
        Try
            cmbLB.Visible = False


            Dim DtGSxx As New DataTable
            DtGSxx.TableName = "公司信息"
            MyDataSet.Tables.Add(DtGSxx)
            Dim Dt单据汇总 As New DataTable
            Dt单据汇总.TableName = "单据汇总" '这个名字要与报表内的一致,同时也与Mdl_Prn.Prn_Fill_Sale_order_DataTable(单据汇总Dt2,中的一致 
            MyDataSet.Tables.Add(Dt单据汇总)
            Dim Dt单据明细 As New DataTable
            Dt单据明细.TableName = "明细记录" '这个名字要与报表内的一致,同时也与Mdl_Prn.Prn_Fill_Sale_order_DataTable(单据汇总Dt2,中的一致 
            MyDataSet.Tables.Add(Dt单据明细)


            Call Prn_Fill_Gsxx(DtGSxx)

            Dt_Add_ColAndVal_Str(Dt单据汇总, "单据编号", Txtdjbh.Text)
            Dim Dwtype As String = ""
            Dim Dwbh As String = ""
            Dim Dwmc As String = ""
            ' Only the checked option's values are used, and a company document prints an empty
            ' number and name.
            If Optdwtype_gs.Checked = True Then Dwtype = "公司" : Dwbh = "" : Dwmc = ""
            If Optdwtype_gys.Checked = True Then Dwtype = "供应商" : Dwbh = Uc_Gys1.GetBh : Dwmc = Uc_Gys1.Getmc
            If Optdwtype_kh.Checked = True Then Dwtype = "客户" : Dwbh = Uc_kh1.GetBh : Dwmc = Uc_kh1.Getmc
            Call Dt_Add_ColAndVal_Str(Dt单据汇总, "单位类型", Dwtype)
            Call Dt_Add_ColAndVal_Str(Dt单据汇总, "单位编号", Dwbh)
            Call Dt_Add_ColAndVal_Str(Dt单据汇总, "单位名称", Dwmc)
            Call Dt_Add_ColAndVal_Str(Dt单据汇总, "制单工号", Me.txtgh.Text)
            Call Dt_Add_ColAndVal_Str(Dt单据汇总, "经手人", Me.cmbjsr.Text)

            Call Dt_Add_ColAndVal_Str(Dt单据汇总, "门店名称", Me.txtStoreName.Text)
            Call Dt_Add_ColAndVal_Str(Dt单据汇总, "机器编号", Me.txtjqbh.Text)
            Call Dt_Add_ColAndVal_Str(Dt单据汇总, "制单日期", Me.DTPrq.Value.ToString(OC_format_Date))
            Call Dt_Add_ColAndVal_Str(Dt单据汇总, "发票单号", Me.txtfpdh.Text)
            Call Dt_Add_ColAndVal_Str(Dt单据汇总, "结算方式", Me.cmbjsfs.Text)
            Call Dt_Add_ColAndVal_Str(Dt单据汇总, "合计金额", Me.txthjje.Text)
            Call Dt_Add_ColAndVal_Str(Dt单据汇总, "已付金额", Me.txtyfje.Text)
            Call Dt_Add_ColAndVal_Str(Dt单据汇总, "去零金额", Me.txtqlje.Text)
            Call Dt_Add_ColAndVal_Str(Dt单据汇总, "应付金额", Me.txtyfzk.Text)

            ' The amount in words is built from the total field.
            Call Dt_Add_ColAndVal_Str(Dt单据汇总, "合计金额大写", RMB_DX(OC_DbFiledVal_Ret_DecimalVal(Me.txthjje.Text)))
            Call Dt_Add_ColAndVal_Str(Dt单据汇总, "单据备注", Me.cmbdjbz.Text)

            ' Removes trailing blank rows from the bottom up, so the printout ends at the last row
            ' that has a category; blank rows between filled ones stay. The loop stops at index 1,
            ' so the first row is kept. It removes from Dt using DGV row indexes, which depends on
            ' the grid rows matching Dt's rows one to one.
            For I As Integer = DGV.Rows.Count - 1 To 1 Step -1
                If DGV.Rows(I).Cells("费用类别").Value.ToString = "" Then
                    Dt.Rows.RemoveAt(I)
                Else
                    Exit For
                End If
            Next

            Call Prn_Fill_Dgv_To_DataTable(Dt单据明细, DGV)

            Using objRpt As New FastReport.Report()
            objRpt.RegisterData(MyDataSet)
            ' Turns off FastReport's own print dialog; printer and copies come from frmprndj or
            ' _PrinterName instead.
            objRpt.PrintSettings.ShowDialog = False
            If _Edit_Flag = True Then
                objRpt.Load(_FrxFilename) : objRpt.Design()
            Else
                objRpt.Load(Application.StartupPath & "\" & LOC_Str_PrnFile_fyzc)
                objRpt.PrintSettings.ShowDialog = False
                If _PrinterName = "" Then
                    ' Cancel skips printing, and choosing preview shows the report instead of
                    ' printing it directly; in both cases the jump to Flag_Refill bypasses Print.
                    Using f As New frmprndj(DGV, LOC_Str_PrnFile_fyzc, YwDj_Type.Fyzc)
                    If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                        objRpt.PrintSettings.Printer = f.CmbPrinter.Text
                        objRpt.PrintSettings.Copies = f.NUDcopierNum.Value
                        If f.Pre_Flag = True Then
                            objRpt.Show(True) : GoTo Flag_Refill
                        End If
                    Else
                        GoTo Flag_Refill
                    End If
                    End Using
                Else
                    objRpt.PrintSettings.Printer = _PrinterName
                End If
                objRpt.Print()
            End If
            End Using
' The target of the preview and cancel jumps, which leave both Using blocks without printing.
Flag_Refill:
        Catch ex As Exception
            MessageBox.Show("打印失败！" & vbCrLf & ex.Message)
        Finally
            Dim dr As DataRow
            Dt = New DataTable
            Dt = DGV.DataSource
            For I As Integer = Dt.Rows.Count To Row_Num - 1
                dr = Dt.NewRow
                dr("序号") = I + 1
                dr("费用类别") = ""
                dr("金额") = 0
                dr("摘要") = ""
                Dt.Rows.Add(dr)
            Next
            DGV.DataSource = Dt

        End Try
    End Sub
    ''' <summary>
    ''' Opens the find form without blocking this one.
    ''' </summary>
    Private Sub BtnFind_dj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind_dj.Click
        Dim Frm As New frmfyzc_find
        If Frm Is Nothing Then
        ElseIf Frm.IsDisposed = True Then
        Else
            Frm.Show()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Opens the column settings dialog at the mouse position, passing the column names and display
    ''' flags.
    ''' </summary>
    Private Sub BtnDgvSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click
        Dim FRM_DGV_Set As New frmDgvMenu(Me, DGV, "", DGVCOL_name, Get_DGVCOL_DispFlag)
        FRM_DGV_Set.Left = System.Windows.Forms.Control.MousePosition.X
        FRM_DGV_Set.Top = System.Windows.Forms.Control.MousePosition.Y
        FRM_DGV_Set.ShowDialog()
        FRM_DGV_Set.Dispose()
        Call Check_Qx()
    End Sub

    ''' <summary>
    ''' Opens the category list editor, then reloads the combo so new categories can be chosen at
    ''' once.
    ''' </summary>
    Private Sub BtnLB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLB.Click
        Call Set_Lb("费用")
        Call Fill_Fylb(cmbLB)
    End Sub
    ''' <summary>
    ''' One handler serves all three options. The supplier panel is moved onto the customer panel's
    ''' spot so either one appears in the same place, and the settlement panel shows only for
    ''' customer and supplier documents.
    ''' </summary>
    Private Sub Optdwtype_kh_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Optdwtype_kh.CheckedChanged, Optdwtype_gs.CheckedChanged, Optdwtype_gys.CheckedChanged
        Pangys.Location = Pankh.Location
        If Optdwtype_gs.Checked = True Then Pankh.Visible = False : Pangys.Visible = False : Panjsje.Visible = False
        If Optdwtype_gys.Checked = True Then Pangys.Visible = True : Pankh.Visible = False : Panjsje.Visible = True
        If Optdwtype_kh.Checked = True Then Pankh.Visible = True : Pangys.Visible = False : Panjsje.Visible = True
    End Sub

    ''' <summary>
    ''' Payable = total - paid - rounding, with any non-numeric field counted as 0. For example,
    ''' 180.00 - 100.00 - 0.50 gives 79.50, formatted with LOA_Str_dj_xsd.
    ''' </summary>
    Private Sub Re_Cmp_JE()
        Dim jehj As Decimal = 0
        If IsNumeric(txthjje.Text) = True Then
            jehj = CDec(txthjje.Text)
        Else
        End If
        Dim yfje As Decimal = 0
        If IsNumeric(txtyfje.Text) = True Then
            yfje = CDec(txtyfje.Text)
        Else
        End If
        Dim qlje As Decimal = 0
        If IsNumeric(txtqlje.Text) = True Then
            qlje = CDec(txtqlje.Text)
        Else
        End If
        Dim YFzk As Decimal = jehj - yfje - qlje
        txtyfzk.Text = YFzk.ToString(LOA_Str_dj_xsd)

    End Sub

    ''' <summary>
    ''' A change to any of the three input fields recomputes the payable amount, including changes
    ''' made from code in Clear_val, Load_Dj and cell validation.
    ''' </summary>
    Private Sub txthjje_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txthjje.TextChanged, txtyfje.TextChanged, txtqlje.TextChanged
        Call Re_Cmp_JE()
    End Sub

End Class
