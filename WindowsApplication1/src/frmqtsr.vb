' Provides an entry, view and edit form for a 其它收入 document: header fields plus a grid of up to 50
' line items, each with 收入类别, 金额 and 摘要. Clear_val and Dgv_init build a padded blank grid, and
' Load_Dj fills the grid from table 其它收入. Grid edits keep txthjje as a running total, and
' Re_Cmp_JE recomputes the outstanding amount from it. Save_dj writes one record per filled row
' inside a CNmain transaction, and Prn_Dj sends the header and rows to a FastReport template.
' Sou_djbh links loading and saving: when it is non-empty, a save replaces the existing document
' under that number. Option Compare Text makes every string = and <> in this class, such as the
' cell-value checks against "", compare textually, ignoring case.
Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.Fastreport_Prn
Imports WindowsApplication1.MyDJ.Mdl_金额_收款单_付款单
Imports WindowsApplication1.MyDJBH.Mdl_单据编号
Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.MyProg

Public Class frmqtsr
    ''' <summary>
    ''' Number of rows the grid is padded to, with blank rows, after clearing, loading and printing.
    ''' </summary>
    Dim Row_Num As Integer = 50
    ''' <summary>
    ''' Drop-down laid over the 收入类别 cell while that cell is current; it lives inside DGV.Controls,
    ''' so its Location is in grid coordinates.
    ''' </summary>
    Private WithEvents cmbLB As New ComboBox
    Sub New(Optional ByVal Check_Qx_Flag As Boolean = True)
        InitializeComponent()
        Call SetIcon(Me)
        ' Passing False skips the 其它收入_查看 permission check; otherwise the form closes itself when
        ' that check fails.
        If Check_Qx_Flag = True Then
            If Not OC_Check_Ygqx("其它收入_查看", True, "") Then
                Me.Close()
            Else
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' Number of the document loaded by Load_Dj, or empty for a new document; Save_dj uses it to
    ''' choose between replacing a document and allocating a new number.
    ''' </summary>
    Public Sou_djbh As String = ""

    ''' <summary>
    ''' Column definition arrays: created with 101 slots and filled and shrunk by Dgv_init, then
    ''' handed to Class_Dgv and frmDgvMenu.
    ''' </summary>
    Dim DGVCOL_name(100) As String
    Dim DGVCOL_Type(100) As System.Type
    Dim DGVCOL_DispFlag(100) As Boolean
    Dim DGVCOL_Sort(100) As String

    Public ReadOnly Property Get_DGVCOL_Name() As String()
        Get
            Return Me.DGVCOL_name
        End Get
    End Property

    Public ReadOnly Property Get_DGVCOL_DispFlag() As Boolean()
        Get
            Return Me.DGVCOL_DispFlag
        End Get
    End Property

    ''' <summary>
    ''' Backing state for the grid: Dt is the DataTable bound to DGV, and Dgv_init and Prn_Dj
    ''' replace it.
    ''' </summary>
    Private Class_Dgv As New Class_SQLRD_DT_DGV
    Dim SqlStr As New System.Text.StringBuilder
    Dim Dt As New DataTable

    ''' <summary>
    ''' Warns before closing only while the form is editable (save button enabled and visible) and
    ''' at least one row has a 收入类别; answering No cancels the close.
    ''' </summary>
    Private Sub frmpf_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If BtnSave.Enabled And BtnSave.Visible Then
            Dim Row_Have_SP As Boolean = False
            For Each Dgvr As DataGridViewRow In Me.DGV.Rows
                If Dgvr.Cells("收入类别").Value <> "" Then
                    Row_Have_SP = True
                    Exit For
                End If
            Next
            If Row_Have_SP Then
                If MsgBox("表格里已录入了记录，您确认要关闭吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    e.Cancel = True
                Else
                End If
            Else
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' F5 opens the document search, but not after Lock_All has hidden the search button.
    ''' </summary>
    Private Sub frmqtsr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F5
                If BtnFind_dj.Visible And BtnFind_dj.Enabled Then
                    Call BtnFind_dj_Click(Me, Nothing)
                End If
        End Select
    End Sub

    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Builds the blank 50-row grid and resets header fields without asking, then loads the
        ' category list into the overlay combo.
        Call Clear_val(False)
        Call Fill_Srlb(cmbLB)
        DGV.Controls.Add(cmbLB)
        cmbLB.Visible = False
    End Sub

    ''' <summary>
    ''' The overlay combo does not follow the cell when the grid scrolls or a column is resized, so
    ''' it is hidden until the current cell changes again.
    ''' </summary>
    Private Sub dgv_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DGV.Scroll
        cmbLB.Visible = False
    End Sub

    Private Sub dgv_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        cmbLB.Visible = False
    End Sub

    ''' <summary>
    ''' A read-only grid (view mode) never shows the overlay combo.
    ''' </summary>
    Private Sub dgv_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.CurrentCellChanged
        If DGV.ReadOnly Then
            Exit Sub
        End If
        ' Exceptions are swallowed, for example when CurrentCell or its Value is Nothing; the
        ' combo then keeps its previous state.
        Try
            If DGV.Columns(DGV.CurrentCell.ColumnIndex).Name = "收入类别" Then
                Dim sRect As Rectangle = DGV.GetCellDisplayRectangle(DGV.CurrentCell.ColumnIndex, DGV.CurrentCell.RowIndex, True)
                '设置编辑框状态  
                Dim strText As String
                strText = DGV.CurrentCell.Value.ToString()
                ' Setting Text raises cmbLB_TextChanged, which writes the same text back into the
                ' cell.
                cmbLB.Text = DGV.CurrentCell.Value.ToString()
                ' GetCellDisplayRectangle returns grid-relative coordinates, which match the
                ' combo's parent (the grid).
                cmbLB.Location = New Point(sRect.Left, sRect.Top)
                cmbLB.Width = sRect.Width
                cmbLB.Height = sRect.Height
                cmbLB.Visible = True
                cmbLB.Focus()
            Else
                cmbLB.Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmbLB_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLB.TextChanged
        ' Each keystroke or selection in the combo goes straight into the current cell, so
        ' CellValidating sees the combo's text as the cell value.
        DGV.CurrentCell.Value = cmbLB.Text
        ' With EditOnEnter the cell's own editor is still open under the combo; leaving the cell commits
        ' the editor's text, so it must hold the same text.
        If DGV.EditingControl IsNot Nothing Then DGV.EditingControl.Text = cmbLB.Text
    End Sub

    ''' <summary>
    ''' Applies one of the states 查看, 新增 or 更改; any other string changes nothing beyond the date
    ''' check. It returns False only when a 新增 request is refused, and in that case the form is
    ''' closed.
    ''' </summary>
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        ' The date picker is disabled in every state if the user may not change the document date.
        If Not OC_Check_Ygqx("录入单据时制单日期允许更改", False, "") Then
            DTPrq.Enabled = False
        End If
        Select Case _Work_State_str
            Case "查看"
                Call Lock_All()
            Case "新增"
                If Not OC_Check_Ygqx("其它收入_录入", False, "") Then
                    MsgBox("权限不够:您没有【其它收入_录入】的权限！")
                    Me.Close()
                    Return False
                End If
            ' Users without change permission get 更改 downgraded to view-only, and the function
            ' still returns True.
            Case "更改"
                If Not OC_Check_Ygqx("其它收入_更改", False, "") Then
                    Call Lock_All()
                End If
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Hiding BtnSave here also means FormClosing will not prompt, and a later Dgv_init keeps the
    ''' whole grid read-only.
    ''' </summary>
    Private Sub Lock_All()
        BtnSave.Visible = False
        BtnFind_dj.Visible = False
        Btncls.Visible = False
        DTPrq.Enabled = False
        cmbjsfs.Enabled = False
        cmbdjbz.Enabled = False
        cmbjsr.Enabled = False
        txtfpdh.Enabled = False
        Optdwtype_gs.Enabled = False
        Optdwtype_gys.Enabled = False
        Optdwtype_kh.Enabled = False
        Pangys.Enabled = False
        Pankh.Enabled = False
        Panjsje.Enabled = False
        DGV.ReadOnly = True
    End Sub

    ''' <summary>
    ''' Resets the form to a new, empty document. With Prompt_Flag it first asks for confirmation
    ''' when the grid is bound and has rows; answering No leaves everything untouched.
    ''' </summary>
    Private Sub Clear_val(ByVal Prompt_Flag As Boolean)
        If Prompt_Flag Then
            If Not IsNothing(DGV.DataSource) Then
                If DGV.Rows.Count > 0 Then
                    If MessageBox.Show("您确认要将当前窗口录入的内容清空吗？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If
        End If
        Call Dgv_init(Row_Num)
        ' Clearing Sou_djbh makes the next save create a new document instead of replacing the
        ' loaded one.
        Sou_djbh = ""
        ' Shows a number for a new document; Save_dj fetches a number again (with its second
        ' argument True) just before writing, so the shown value may be replaced.
        Txtdjbh.Text = GetORSet_New_Djbh(YwDj_Type.Qtsr, False, True)
        Fill_Ywdjbz(cmbdjbz)
        Fill_JSFS(cmbjsfs, YwDj_Type.Qtsr, False)
        Fill_Yggh(cmbjsr)
        DTPrq.Value = Now
        cmbdjbz.Text = ""
        txtfpdh.Text = ""
        ' Amount boxes are reset as formatted zeros; these TextChanged events rerun Re_Cmp_JE.
        txthjje.Text = 0.ToString(LOA_Str_dj_xsd)
        txtysje.Text = 0.ToString(LOA_Str_dj_xsd)
        txtqlje.Text = 0.ToString(LOA_Str_dj_xsd)
        txtyszk.Text = 0.ToString(LOA_Str_dj_xsd)
        txtStoreName.Text = OC_Curr_StoreName
        txtgh.Text = OC_Curr_Gh
        txtjqbh.Text = OC_Curr_jqbh
        Uc_kh1.Fill_Val(True, Nothing)
        Uc_Gys1.Fill_Val(True, Nothing)
        ' Load_Dj may have hidden two of the unit-type options, so all three are made visible
        ' again before 公司 is selected; the selection fires the CheckedChanged handler, which hides
        ' the panels.
        Optdwtype_gs.Visible = True
        Optdwtype_gys.Visible = True
        Optdwtype_kh.Visible = True
        Optdwtype_gs.Checked = True
    End Sub

    ''' <summary>
    ''' Enter moves focus to the next tab stop, wrapping after the last one, so the header can be
    ''' filled in from the keyboard.
    ''' </summary>
    Private Sub focusmove_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbdjbz.KeyDown, DTPrq.KeyDown, txtfpdh.KeyDown, cmbjsr.KeyDown, cmbjsfs.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the grid with dgvrows blank rows numbered from 1: it defines four columns, creates
    ''' a new Dt, and binds it through Class_Dgv. It then sets the columns' editability from the
    ''' save button's state.
    ''' </summary>
    Private Sub Dgv_init(ByVal dgvrows As Integer)
        Dim i As Integer = 0
        DGVCOL_name(i) = "序号" : DGVCOL_Type(i) = GetType(Integer) : DGVCOL_DispFlag(i) = True : DGVCOL_Sort(i) = ""
        i += 1
        DGVCOL_name(i) = "收入类别" : DGVCOL_Type(i) = GetType(String) : DGVCOL_DispFlag(i) = True : DGVCOL_Sort(i) = ""
        i += 1
        DGVCOL_name(i) = "金额" : DGVCOL_Type(i) = GetType(Decimal) : DGVCOL_DispFlag(i) = True : DGVCOL_Sort(i) = ""
        i += 1
        DGVCOL_name(i) = "摘要" : DGVCOL_Type(i) = GetType(String) : DGVCOL_DispFlag(i) = True : DGVCOL_Sort(i) = ""
        ' Shrinks the arrays to indices 0..3, so the loop below adds exactly four columns and the
        ' arrays handed out through the properties hold just these four entries.
        ReDim Preserve DGVCOL_name(i), DGVCOL_Type(i), DGVCOL_DispFlag(i)
        Dt = New DataTable
        For i = 0 To DGVCOL_name.GetUpperBound(0)
            Dt.Columns.Add(DGVCOL_name(i), DGVCOL_Type(i))
        Next
        ' Blank rows use "" and 0 so that the <> "" and <> 0 checks elsewhere work without Nothing
        ' or DBNull checks.
        For i = 1 To dgvrows
            Dim newRow As DataRow = Dt.NewRow()
            newRow("序号") = i
            newRow("收入类别") = ""
            newRow("金额") = 0
            newRow("摘要") = ""
            Dt.Rows.Add(newRow)
        Next
        Class_Dgv.T_Add_NO = True
        Class_Dgv.T_Dgv = DGV
        Class_Dgv.T_Dt = Dt
        Class_Dgv.T_RowHeadersVisible = True
        Class_Dgv.T_SQLreader = Nothing
        Class_Dgv.T_Sumcol_hjcols = New String() {}
        Class_Dgv.T_Sumcol_Text = ""
        Class_Dgv.T_table_Name = Me.Name & "." & DGV.Name
        Class_Dgv.T_DGVCOL_name = Get_DGVCOL_Name
        Class_Dgv.T_DGVCOL_DispFlag = Get_DGVCOL_DispFlag
        Class_Dgv.OC_Dt_To_Dgv()

        ' Sorting is disabled because 序号 follows row position and Prn_Dj removes and re-adds rows
        ' by index.
        DGV.ReadOnly = False
        For i = 0 To DGV.Columns.Count - 1
            DGV.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' In edit mode only the three data columns accept input and 序号 stays read-only; with the
        ' save button unavailable, the whole grid is locked.
        If BtnSave.Enabled And BtnSave.Visible Then
            For i = 0 To DGV.Columns.Count - 1
                Dim Col_name As String = DGV.Columns(i).Name
                Select Case Col_name
                    Case "收入类别", "金额", "摘要"
                        DGV.Columns(i).ReadOnly = False
                    Case Else
                        DGV.Columns(i).ReadOnly = True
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
    ''' Loads the document numbered Djbh into the form and returns True on success. A missing number
    ''' or a read error shows a message and returns False.
    ''' </summary>
    Public Function Load_Dj(ByVal Djbh As String) As Boolean
        ' Starts from an empty bound table (zero padding rows) so the read rows come first,
        ' numbered from 1.
        Call Dgv_init(0)
        SqlStr = New System.Text.StringBuilder
        SqlStr.Append("select * from 其它收入")
        ' Single quotes in the number are doubled so the value stays inside the SQL string
        ' literal.
        SqlStr.Append(" where [单据编号]='").Append(Replace(Djbh, "'", "''")).Append("'")

        Me.Cursor = Cursors.WaitCursor
        Dim input_ret As _Ret_Input_Val
        input_ret = New _Ret_Input_Val()
        Dim KhBll As New Class_Kh
        Dim rd As OleDb.OleDbDataReader = Nothing
        Try
            Call CNmain.RunSql(SqlStr.ToString(), rd)
            If Not rd.HasRows Then
                Me.Cursor = Cursors.Default
                MsgBox("单据编号不存在，读取单据失败！")
                Return False
            End If
            Dim Head_OK_Flag As Boolean = False
            Dim RecCnt As Integer = 0
            ' Each reader row is one line item; the header fields repeat on every row and are
            ' taken from the first row only.
            Do While rd.Read()
                If Head_OK_Flag = False Then '读取表头信息
                    ' The stored 单位类型 selects the matching option and hides the other options, so
                    ' a loaded document keeps its unit type; 客户 and 供应商 also show the settlement
                    ' panel.
                    Select Case OC_DbFiledVal_Ret_StrVal(rd("单位类型"))
                        Case "客户" '单位类型："客户,供应商，公司"
                            Me.Optdwtype_kh.Checked = True
                            Uc_kh1.SetBh(rd("单位类型_单位编号"))
                            Optdwtype_gs.Visible = False
                            Optdwtype_gys.Visible = False
                            Panjsje.Visible = True
                        Case "供应商"
                            Optdwtype_gys.Checked = True
                            Uc_Gys1.SetBh(rd("单位类型_单位编号"))
                            Optdwtype_gs.Visible = False
                            Optdwtype_kh.Visible = False
                            Panjsje.Visible = True
                        Case Else
                            Optdwtype_gs.Checked = True
                            Optdwtype_kh.Visible = False
                            Optdwtype_gys.Visible = False
                            Panjsje.Visible = False
                    End Select

                    Txtdjbh.Text = rd("单据编号")
                    ' Recording the number makes a later save replace this document rather than
                    ' add a new one.
                    Sou_djbh = Txtdjbh.Text
                    txtgh.Text = rd("制单人")
                    cmbjsr.Text = rd("经手人")
                    txtStoreName.Text = rd("门店名称")
                    txtjqbh.Text = rd("机器编号")
                    cmbdjbz.Text = rd("单据备注")
                    DTPrq.Value = rd("日期")
                    cmbjsfs.Text = rd("结算方式")
                    txtfpdh.Text = rd("发票单号")
                    txthjje.Text = OC_DbFiledVal_Ret_DecimalVal(rd("合计金额")).ToString(LOA_Str_dj_xsd)
                    txtysje.Text = OC_DbFiledVal_Ret_DecimalVal(rd("已收款")).ToString(LOA_Str_dj_xsd)
                    txtqlje.Text = OC_DbFiledVal_Ret_DecimalVal(rd("去零")).ToString(LOA_Str_dj_xsd)
                    txtyszk.Text = OC_DbFiledVal_Ret_DecimalVal(rd("应收款")).ToString(LOA_Str_dj_xsd)
                    Head_OK_Flag = True
                End If

                Dim newRow As DataRow = Dt.NewRow()
                RecCnt += 1
                newRow("序号") = RecCnt
                newRow("收入类别") = rd("收入类别")
                newRow("金额") = rd("金额")
                newRow("摘要") = rd("摘要")
                Dt.Rows.Add(newRow)
            Loop
            ' Pads with blank rows up to Row_Num; for example, 3 read rows add rows 4..50. With 50
            ' or more read rows nothing is added.
            For i = RecCnt + 1 To Row_Num
                Dim newRow As DataRow = Dt.NewRow()
                newRow("序号") = i
                newRow("收入类别") = ""
                newRow("金额") = 0.ToString(LOA_Str_dj_xsd)
                newRow("摘要") = ""
                Dt.Rows.Add(newRow)
            Next
            DGV.DataSource = Dt
            ' Once a document is loaded, the clear button is hidden.
            Btncls.Visible = False
            Return True
        Catch ex As Exception
            MsgBox("读取单据失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(rd) Then
                rd.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Prints the current document through FastReport. With _Edit_Flag it opens the designer on
    ''' _FrxFilename; with no printer name it asks through frmprndj; otherwise it prints straight to
    ''' _PrinterName.
    ''' </summary>
    Public Sub Prn_Dj(Optional ByVal _PrinterName As String = "", Optional ByVal _Edit_Flag As Boolean = False, Optional ByVal _FrxFilename As String = "")
        Dim testDs As New DataSet '数据集  
        Try
            cmbLB.Visible = False
            ' Table names 公司信息, 单据汇总 and 明细记录 are how the registered DataSet exposes these tables
            ' to the report template.
            Dim T As New DataTable '公司信息
            T.TableName = "公司信息" : testDs.Tables.Add(T)
            Dim TG As New DataTable '单据汇总
            TG.TableName = "单据汇总" : testDs.Tables.Add(TG)
            Dim TM As New DataTable '明细记录
            TM.TableName = "明细记录" : testDs.Tables.Add(TM)

            Prn_Fill_Gsxx(T)
            Dt_Add_ColAndVal_Str(TG, "单据编号", Txtdjbh.Text)
            Dim _窗口单位类型 As String = ""
            Dim _单位编号 As String = ""
            Dim _单位名称 As String = ""
            ' For 公司 the unit number and name are printed empty; otherwise they come from the
            ' selected customer or supplier control.
            If Optdwtype_gs.Checked Then
                _窗口单位类型 = "公司"
                _单位编号 = ""
                _单位名称 = ""
            End If
            If Optdwtype_gys.Checked Then
                _窗口单位类型 = "供应商"
                _单位编号 = Uc_Gys1.GetBh()
                _单位名称 = Uc_Gys1.Getmc()
            End If
            If Optdwtype_kh.Checked Then
                _窗口单位类型 = "客户"
                _单位编号 = Uc_kh1.GetBh()
                _单位名称 = Uc_kh1.Getmc()
            End If
            Dt_Add_ColAndVal_Str(TG, "单位类型", _窗口单位类型)
            Dt_Add_ColAndVal_Str(TG, "单位编号", _单位编号)
            Dt_Add_ColAndVal_Str(TG, "单位名称", _单位名称)
            Dt_Add_ColAndVal_Str(TG, "制单工号", txtgh.Text)
            Dt_Add_ColAndVal_Str(TG, "经手人", cmbjsr.Text)
            Dt_Add_ColAndVal_Str(TG, "门店名称", txtStoreName.Text)
            Dt_Add_ColAndVal_Str(TG, "机器编号", txtjqbh.Text)
            Dt_Add_ColAndVal_Str(TG, "制单日期", DTPrq.Value.ToString(OC_format_Date))
            Dt_Add_ColAndVal_Str(TG, "发票单号", txtfpdh.Text)
            Dt_Add_ColAndVal_Str(TG, "结算方式", cmbjsfs.Text)
            Dt_Add_ColAndVal_Str(TG, "合计金额", txthjje.Text)
            Dt_Add_ColAndVal_Str(TG, "已收金额", txtysje.Text)
            Dt_Add_ColAndVal_Str(TG, "去零金额", txtqlje.Text)
            Dt_Add_ColAndVal_Str(TG, "应收金额", txtyszk.Text)
            Dt_Add_ColAndVal_Str(TG, "合计金额大写", RMB_DX(OC_DbFiledVal_Ret_DecimalVal(txthjje.Text)))
            Dt_Add_ColAndVal_Str(TG, "单据备注", cmbdjbz.Text)
            ' Removes trailing rows with an empty 收入类别, from the last row upward, stopping at the
            ' first filled row; row 0 is never removed. For example, with rows 1–3 filled out of
            ' 50, indices 49 down to 3 are removed. Indexing DGV.Rows while removing from Dt
            ' relies on the grid showing Dt unsorted.
            For i = DGV.Rows.Count - 1 To 1 Step -1
                If DGV.Rows(i).Cells("收入类别").Value.ToString = "" Then
                    Dt.Rows.RemoveAt(i)
                Else
                    Exit For
                End If
            Next
            ' Only the rows left after the trim are copied into 明细记录.
            Prn_Fill_Dgv_To_DataTable(TM, DGV)
            Dim report1 As New FastReport.Report
            report1.RegisterData(testDs) '注册数据集
            report1.PrintSettings.ShowDialog = False 'showdioalgo 是否显示打印窗口  
            If _Edit_Flag Then
                report1.Load(_FrxFilename)
                report1.Design()
            Else
                report1.Load(Application.StartupPath & "\" & LOC_Str_PrnFile_qtsr) '加载模板文件
                report1.PrintSettings.ShowDialog = False 'showdioalgo 是否显示打印窗口  
                If _PrinterName = "" Then ' 如果打印机名称为空，则显示打印窗口
                    Dim frmprn As New frmprndj(DGV, LOC_Str_PrnFile_qtsr, YwDj_Type.Qtsr)
                    ' Cancelling the printer dialog prints nothing; OK applies the chosen printer
                    ' and copy count, then previews or prints.
                    If frmprn.ShowDialog <> Windows.Forms.DialogResult.OK Then
                    Else
                        report1.PrintSettings.Printer = frmprn.CmbPrinter.Text
                        report1.PrintSettings.Copies = Convert.ToInt32(frmprn.NUDcopierNum.Value)
                        If frmprn.Pre_Flag Then
                            report1.Show(True)
                        Else
                            report1.Print()
                        End If
                    End If
                Else
                    report1.PrintSettings.Printer = _PrinterName '设置打印机名称  
                    report1.Print()  '打印  
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("打印失败！" & vbCrLf & ex.Message)
        Finally
            Dim drt As DataRow
            Dt = New DataTable
            Dt = DGV.DataSource
            ' Runs even after a print error: it re-pads the bound table back to Row_Num rows. For
            ' example, with 3 rows left, i runs from 3 to 49 and adds rows numbered 4..50.
            For i = Dt.Rows.Count To Row_Num - 1
                drt = Dt.NewRow()
                drt("序号") = i + 1
                drt("收入类别") = ""
                drt("金额") = 0
                drt("摘要") = ""
                Dt.Rows.Add(drt)
            Next
            DGV.DataSource = Dt
        End Try
    End Sub

    ''' <summary>
    ''' Checks each edited cell before the grid accepts it; setting e.Cancel keeps focus in the
    ''' cell.
    ''' </summary>
    Private Sub DGV_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        If DGV.ReadOnly Then
            Exit Sub
        End If
        Dim Col_Name As String = DGV.Columns(e.ColumnIndex).Name.ToString()
        Select Case Col_Name
            Case "收入类别"
                ' A non-empty category must already be in the combo's list. If it is missing, the
                ' user can open the category maintenance through Set_Lb, after which the list is
                ' reloaded and checked again. A refusal, or a category that is still missing,
                ' clears the combo (and so the cell) and cancels.
                If DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value <> "" AndAlso Not Check_CMB_samp_strval(cmbLB, CStr(DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)) Then
                    If MessageBox.Show("您录入的收入类别不存在，是否需要新增加这个类别？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                        cmbLB.Text = ""
                        e.Cancel = True
                        Exit Sub
                    End If
                    Call Set_Lb("收入")
                    Fill_Srlb(cmbLB)
                    If Not Check_CMB_samp_strval(cmbLB, CStr(DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)) Then
                        cmbLB.Text = ""
                        e.Cancel = True
                    Else
                    End If
                Else
                    ' An empty or already listed category copies the combo text into the cell,
                    ' keeping the two in step.
                    DGV.CurrentCell.Value = cmbLB.Text
                End If
            ' Empty input counts as 0; non-numeric input or a value above OC_Max_Val is rejected,
            ' and the previous value stays.
            Case "金额"
                Try
                    Dim _金额 As Decimal = 0
                    If e.FormattedValue.ToString() = "" Then
                        _金额 = 0
                    Else
                        If Not IsNumeric(e.FormattedValue.ToString()) Then
                            e.Cancel = True
                            MsgBox("要求录入数字！", MsgBoxStyle.Information)
                            Exit Sub
                        Else
                            _金额 = e.FormattedValue.ToString()
                        End If
                    End If
                    If _金额 > OC_Max_Val Then
                        MsgBox("您录入的数值过大，请检查！")
                        e.Cancel = True
                        Exit Sub
                    End If
                    ' The total is updated by the difference between the old and new amounts. For
                    ' example, with a total of 100 and a cell going from 30 to 45, the total
                    ' becomes 100 - 30 + 45 = 115. Leaving the cell unchanged gives 100 - 30 + 30,
                    ' so the total stays 100.
                    Dim 原金额 As Decimal = 0
                    If IsNumeric(DGV.Rows(e.RowIndex).Cells("金额").Value) Then
                        原金额 = DGV.Rows(e.RowIndex).Cells("金额").Value
                    End If
                    DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = _金额
                    ' Writing txthjje raises its TextChanged event, which recomputes the
                    ' outstanding amount.
                    txthjje.Text = (CDec(txthjje.Text) - 原金额 + _金额).ToString(LOA_Str_dj_xsd)
                Catch ex As Exception
                    e.Cancel = True
                    MsgBox("要求录入数字！", MsgBoxStyle.Information)
                End Try
            Case "摘要"
                DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = (e.FormattedValue.ToString())
        End Select


    End Sub

    ''' <summary>
    ''' Clears with a confirmation prompt, starting a new document.
    ''' </summary>
    Private Sub Btncls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btncls.Click
        Call Clear_val(True)
    End Sub

    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        Call Prn_Dj()
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click

        Me.Close()
    End Sub

    ''' <summary>
    ''' BtnSave is disabled during the save so a second click is ignored, and the outer Finally
    ''' enables it again whatever happens. After a successful save the form is cleared for the next
    ''' new document.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Try
            Dim DjStr As String
            Try
                If BtnSave.Enabled = False Then
                    Exit Sub
                End If
                BtnSave.Enabled = False

                DjStr = Save_dj()
                If DjStr <> "" Then
                    BtnSave.Enabled = True
                    Call Clear_val(False)
                End If
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MsgBox("单据保存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            End Try
        Finally
            BtnSave.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Checks before saving that: each row with a non-zero 金额 has a 收入类别; at least one amount is
    ''' non-zero; a 结算方式 is chosen; and the selected customer or supplier exists. The first failure
    ''' shows a message and returns False.
    ''' </summary>
    Private Function Check_Save() As Boolean
        Dim Row_Have_SP As Boolean = False
        For Each Dgvr As DataGridViewRow In Me.DGV.Rows
            ' The message reports the row's 序号, which matches its position because sorting is off.
            If Dgvr.Cells("金额").Value <> 0 And Dgvr.Cells("收入类别").Value = "" Then
                MessageBox.Show("第 " & Dgvr.Cells("序号").Value.ToString() & " 行的类别没有录入！")
                Return False
            End If
            If Dgvr.Cells("金额").Value <> 0 Then
                Row_Have_SP = True
            End If
        Next
        If Not Row_Have_SP Then
            MsgBox("您还没有录入收入项目，不能保存！")
            Return False
        End If
        If cmbjsfs.Text = "" Then
            MessageBox.Show("您还没有选择结算方式！")
            cmbjsfs.Focus()
            Return False
        End If
        If Optdwtype_kh.Checked Then
            If Not Uc_kh1.Check_kh_Exist() Then
                MessageBox.Show("您还没有选择客户！")
                Uc_kh1.cmbkh.Focus()
                Return False
            End If
        End If
        If Optdwtype_gys.Checked Then
            If Not Uc_Gys1.Check_gys_Exist() Then
                MessageBox.Show("您还没有选择供应商！")
                Uc_Gys1.cmbgys.Focus()
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Writes the document inside a transaction and returns its number, or "" when a check fails,
    ''' the user declines, or the write fails. Any return of "" leaves nothing committed.
    ''' </summary>
    Private Function Save_dj() As String
        If Not Check_Save() Then
            Return ""
        End If
        If Not END_QCJZ(False) Then
            Return ""
        End If
        If Not Check_JZ_Date(DTPrq.Value) Then
            Return ""
        End If
        Dim djlx As String = YwDj_Type.Qtsr
        ' Saving an existing document and adding a new one use different confirmation texts;
        ' either No aborts before any database work.
        If Sou_djbh <> "" Then
            If MessageBox.Show("您确认要保存吗？", "保存", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                Return ""
            End If
        Else
            If MessageBox.Show("您确认要增加吗？", "增加", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                Return ""
            End If
        End If
        djlx = YwDj_Type.Qtsr
        Me.Cursor = Cursors.WaitCursor
        Dim Pro As New Class_SP
        Dim rd As OleDb.OleDbDataReader = Nothing
        Dim KhBll As New Class_Kh
        CNmain.BeginTransaction()
        Try
            ' An existing document is replaced: its records are deleted with QTSLD_DEL and then
            ' re-added under the same number, within the same transaction.
            If Sou_djbh <> "" Then
                Txtdjbh.Text = Sou_djbh
                If Not QTSLD_DEL(Txtdjbh.Text) Then
                    GoTo Save_End
                End If
            Else
                Txtdjbh.Text = GetORSet_New_Djbh(djlx, True, True)
            End If
            ' Without a document number nothing is written, and the transaction is rolled back.
            If Txtdjbh.Text = "" Then
                GoTo Save_End
            End If
            Dim m(-1) As _DJStruct_QTSLd
            Dim RecCnt As Integer = -1
            For i = 0 To DGV.Rows.Count - 1
                ' Only rows with both a 收入类别 and a non-zero 金额 become records, so blank padding
                ' rows and zero-amount rows are dropped.
                If DGV.Rows(i).Cells("收入类别").Value <> "" And DGV.Rows(i).Cells("金额").Value <> 0 Then
                    RecCnt += 1
                    ReDim Preserve m(RecCnt)
                    If Optdwtype_kh.Checked Then
                        m(RecCnt).DwType = "客户" '单位类型："客户,供应商，公司"
                        m(RecCnt).DwType_Dwbh = Uc_kh1.GetBh()
                    End If
                    If Optdwtype_gys.Checked Then
                        m(RecCnt).DwType = "供应商" '单位类型："客户,供应商，公司"
                        m(RecCnt).DwType_Dwbh = Uc_Gys1.GetBh()
                    End If
                    If Optdwtype_gs.Checked Then
                        m(RecCnt).DwType = "公司" '单位类型："客户,供应商，公司"
                        m(RecCnt).DwType_Dwbh = ""
                    End If
                    ' Every record carries the same header totals. A non-numeric text box gives 0,
                    ' except 应收款, which falls back to the 合计金额 when its box is not numeric.
                    m(RecCnt).hjje = 0
                    If IsNumeric(txthjje.Text) Then
                        m(RecCnt).hjje = CDec(txthjje.Text)
                    End If
                    m(RecCnt).Skje = 0
                    If IsNumeric(txtysje.Text) Then
                        m(RecCnt).Skje = CDec(txtysje.Text)
                    End If
                    m(RecCnt).Qlje = 0
                    If IsNumeric(txtqlje.Text) Then
                        m(RecCnt).Qlje = CDec(txtqlje.Text)
                    End If
                    m(RecCnt).YSkje = m(RecCnt).hjje
                    If IsNumeric(txtyszk.Text) Then
                        m(RecCnt).YSkje = CDec(txtyszk.Text)
                    End If
                    ' For 公司 the whole total is treated as received: with a 合计金额 of 200, Skje is
                    ' 200 and Qlje and YSkje are 0, whatever the text boxes hold.
                    If Optdwtype_gs.Checked Then '当是公司自己时，收款=合计金额
                        m(RecCnt).Skje = m(RecCnt).hjje
                        m(RecCnt).Qlje = 0
                        m(RecCnt).YSkje = 0
                    End If
                    m(RecCnt).djbh = Txtdjbh.Text
                    m(RecCnt).djbz = cmbdjbz.Text
                    m(RecCnt).zdr = txtgh.Text
                    m(RecCnt).StoreName = OC_Curr_StoreName
                    m(RecCnt).jsfs = cmbjsfs.Text
                    m(RecCnt).jsr = cmbjsr.Text
                    m(RecCnt).rq = DTPrq.Value
                    m(RecCnt).fpdh = txtfpdh.Text
                    m(RecCnt).sllb = DGV.Rows(i).Cells("收入类别").Value
                    m(RecCnt).je = DGV.Rows(i).Cells("金额").Value
                    m(RecCnt).bz = DGV.Rows(i).Cells("摘要").Value.ToString
                    m(RecCnt).Jqbh = OC_Curr_jqbh

                End If
            Next
            ' RecCnt is still -1 when no row qualified, so the transaction is rolled back with
            ' nothing written.
            If RecCnt = -1 Then
                MessageBox.Show("没有记录需要保存！")
                GoTo Save_End
            End If
            If Not QTSLD_Add(m, True) Then
                GoTo Save_End
            End If
            CNmain.Commit()
            Me.Cursor = Cursors.Default
            ' m(0).djbh is the number every record shares, the same as Txtdjbh.Text.
            MsgBox("保存操作完成！" & vbCrLf & vbCrLf & "单据编号:" & m(0).djbh)
            If MsgBox("您现在要打印当前单据吗？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Call Prn_Dj()
            End If
            Return Txtdjbh.Text
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            CNmain.Rollback()
            MsgBox("单据保存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return ""
        Finally
            If Not IsNothing(rd) Then
                rd.Close()
            End If
        End Try
' Reached only by GoTo from inside the Try when a step fails; it rolls back the open transaction
' and returns "".
Save_End:
        CNmain.Rollback()
        If Not IsNothing(rd) Then
            rd.Close()
        End If
        Me.Cursor = Cursors.Default
        Return ""
    End Function

    ''' <summary>
    ''' Opens the search window without blocking this form; Show is skipped if the new window is
    ''' already disposed.
    ''' </summary>
    Private Sub BtnFind_dj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind_dj.Click
        Dim F As New frmqtsr_find
        If Not IsNothing(F) AndAlso Not F.IsDisposed Then
        Else
            Exit Sub
        End If
        F.Show()
    End Sub

    Private Sub BtnDgvSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click
        ' Opens the column settings menu at the mouse pointer, passing the current column names
        ' and display flags.
        Dim F As New frmDgvMenu(Me, DGV, "", DGVCOL_name, Get_DGVCOL_DispFlag)
        F.Left = MousePosition.X '与鼠标X位置相同
        F.Top = MousePosition.Y '与鼠标Y位置相同
        F.ShowDialog()
        F.Dispose()
        Call Check_Qx()
    End Sub

    ''' <summary>
    ''' Reloads the combo after the category maintenance so new categories can be picked at once.
    ''' </summary>
    Private Sub BtnLB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLB.Click
        Call Set_Lb("收入")
        Fill_Srlb(cmbLB)
    End Sub

    ''' <summary>
    ''' Shared by all three unit-type options. The supplier panel is moved onto the customer panel's
    ''' spot so the two share one place on screen. The settlement panel is shown for 客户 and 供应商 and
    ''' hidden for 公司.
    ''' </summary>
    Private Sub Optdwtype_kh_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Optdwtype_kh.CheckedChanged, Optdwtype_gys.CheckedChanged, Optdwtype_gs.CheckedChanged
        Pangys.Location = Pankh.Location
        If Optdwtype_gs.Checked Then
            Pankh.Visible = False
            Pangys.Visible = False
            Panjsje.Visible = False
        End If

        If Optdwtype_gys.Checked Then
            Pangys.Visible = True
            Pankh.Visible = False
            Panjsje.Visible = True
        End If

        If Optdwtype_kh.Checked Then
            Pankh.Visible = True
            Pangys.Visible = False
            Panjsje.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Outstanding amount = total − received − rounding, with non-numeric boxes counted as 0; for
    ''' example, 115 − 100 − 5 = 10.
    ''' </summary>
    Private Sub Re_Cmp_JE()
        Dim HJJE As Decimal = 0
        If IsNumeric(txthjje.Text) Then
            HJJE = CDec(txthjje.Text)
        End If
        Dim YSJE As Decimal = 0
        If IsNumeric(txtysje.Text) Then
            YSJE = CDec(txtysje.Text)
        End If
        Dim QLJE As Decimal = 0
        If IsNumeric(txtqlje.Text) Then
            QLJE = CDec(txtqlje.Text)
        End If
        Dim YSKJE As Decimal
        YSKJE = HJJE - YSJE - QLJE
        txtyszk.Text = YSKJE.ToString(LOA_Str_dj_xsd)
    End Sub

    ''' <summary>
    ''' Editing any of the three inputs recomputes the outstanding amount at once.
    ''' </summary>
    Private Sub txthjje_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txthjje.TextChanged, txtysje.TextChanged, txtqlje.TextChanged
        Call Re_Cmp_JE()
    End Sub

End Class
