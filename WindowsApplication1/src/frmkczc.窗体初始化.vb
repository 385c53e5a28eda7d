' Sets up and edits a warehouse-to-warehouse stock transfer document form, with Option Compare
' Text making string "=" comparisons and Select Case string matches in this file case-insensitive.
' The constructor checks view permission, Load calls Clear_val, and Clear_val rebuilds the grid
' through Dgv_init and resets the header fields, document number and warehouse lists. A caller
' then passes a mode string to Set_Window_Work_State, which can lock the form or refuse to open
' it. The grid schema lives in parallel DGVCOL_* arrays that become a DataTable bound through
' Class_Dgv. Every quantity edit recomputes 金额 as 数量 × 成本单价 and hands the row's previous quantity
' and amount to JE_Row_Chg with mode 3.
Option Compare Text

Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx
Imports WindowsApplication1.MyTempSave
Imports WindowsApplication1.MyDJBH
Imports WindowsApplication1.MyVal

Partial Public Class frmkczc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Helper whose Dgv_Set_Allow_Edit_Col_BackColor is applied to the grid at the end of every
    ''' Dgv_init.
    ''' </summary>
    Private YwDjTable As New Class_Ywdj_Table
    ''' <summary>
    ''' Key passed to Del_ALL when the form closes.
    ''' </summary>
    Private TempSave_Djbh_Rq As String = ""

#Region "接收运行本窗体传入的参数"
    ''' <summary>
    ''' 参照单据的单号
    ''' </summary>
    ''' <remarks></remarks>
    Public Sou_djbh As String = ""

    ''' <summary>
    ''' 源单据类型，即参照此单生成本单
    ''' </summary>
    ''' <remarks></remarks>
    Public Sou_Dj_Type As String = ""
#End Region

#Region "声明DGV所使用到的相关变量"
    ''' <summary>
    ''' 数据源的DGV的列标题名称
    ''' </summary>
    ''' <remarks></remarks>
    Private DGVCOL_name(100) As String

    ''' <summary>
    ''' 数据源的DGV的列的数据类型
    ''' </summary>
    ''' <remarks></remarks>
    Private DGVCOL_Type(100) As Type

    ''' <summary>
    ''' 数据源的DGV的列可见性
    ''' </summary>
    ''' <remarks></remarks>
    Private DGVCOL_DispFlag(100) As Boolean

    ''' <summary>
    ''' 数据源的DGV的列的排序状态
    ''' </summary>
    ''' <remarks></remarks>
    Private DGVCOL_Sort(100) As String
#End Region

    ''' <summary>
    ''' Binder that Dgv_init configures with the grid, the freshly built DataTable and the column
    ''' name/visibility arrays before calling OC_Dt_To_Dgv.
    ''' </summary>
    Private Class_Dgv As New Class_SQLRD_DT_DGV
    Private SP As New Class_SP
    Private SqlStr As New System.Text.StringBuilder
    ''' <summary>
    ''' Replaced by a new DataTable on every Dgv_init call, so any reference taken before a clear
    ''' points to the old table.
    ''' </summary>
    Private Dt As New DataTable

    Private Item_Type As String = "商品"
    Private Skip_add_row_flag As Boolean = False

    ''' <summary>
    ''' When Check_Qx_Flag is False the view-permission check is skipped entirely.
    ''' </summary>
    Public Sub New(Optional ByVal Check_Qx_Flag As Boolean = True)
        InitializeComponent()
        Call SetIcon(Me)

        If Check_Qx_Flag Then
            ' If the view permission is missing, Close is called from inside the constructor and
            ' construction stops right after it.
            If Not OC_Check_Ygqx("库存转仓_查看单据", True, "") Then
                Me.Close()
                Exit Sub
            End If
        Else
            '----没的看的
        End If
    End Sub

    ''' <summary>
    ''' Returns the array object itself, not a copy, so Class_Dgv sees the same trimmed array that
    ''' Dgv_init filled.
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
    ''' Confirmation is asked only when prompting is enabled, saving is possible (BtnSave enabled
    ''' and visible) and the grid has rows. Answering No cancels the close before Del_ALL runs.
    ''' Every close that goes ahead calls Del_ALL.
    ''' </summary>
    Private Sub frmkczc_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Close_Window_Prompt_Flag Then
            If BtnSave.Enabled And BtnSave.Visible Then
                If DGV.Rows.Count > 0 Then
                    If MsgBox("表格里已录入了记录，您确认要关闭吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            End If
        End If

        '-----删除其中一些未保存的临时文件
        Del_ALL(TempSave_Djbh_Rq)
    End Sub

    ''' <summary>
    ''' Clears with Prompt_Flag False, so no confirmation is asked on first display.
    ''' </summary>
    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Clear_val(False)
    End Sub

#Region "作废相关操作"

    ''' <summary>
    ''' 是否作废
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ZF_Flag() As Boolean
        Get
            Return _Zf_Flag
        End Get
        Set(ByVal value As Boolean)
            ' Setting the flag immediately repaints the title through Set_Text, so callers never
            ' need to refresh the caption themselves.
            _Zf_Flag = value
            Set_Text()
        End Set
    End Property

    ''' <summary>
    ''' 设置单据标题
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_Text()
        ' Not voided gives a black label "库存转仓". Voided gives a LightCoral label with the 【已作废】
        ' suffix. The window caption always copies the label text.
        With Me
            '----设置单号文字颜色
            If ZF_Flag = False Then
                .LBmain.ForeColor = Color.Black
            Else
                .LBmain.ForeColor = Color.LightCoral
            End If

            '----设置标题
            If ZF_Flag = False Then
                .LBmain.Text = "库存转仓"
            Else
                .LBmain.Text = "库存转仓【已作废】"
            End If

            '----设置窗体标题
            .Text = .LBmain.Text
        End With
    End Sub
#End Region

    ''' <summary>
    ''' 锁定所有
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Lock_All()
        ' Hides every editing entry point (save, clear, delete row, tools, product input panel,
        ' quantity menu) and disables the header inputs, leaving the document view-only.
        BtnSave.Visible = False
        Btncls.Visible = False
        Btndelrow.Visible = False
        btnTool.Visible = False
        PanInput_sp.Visible = False

        cmbckout.Enabled = False
        cmbckin.Enabled = False

        DTPrq.Enabled = False
        cmbdjbz.Enabled = False

        DGV.ReadOnly = True
        调整数量ToolStripMenuItem.Visible = False
    End Sub

#Region "工具栏里的子菜单"
    '--调整数量
    Private Sub 调整数量ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 调整数量ToolStripMenuItem.Click
        Call Chg_SL()
    End Sub

    ''' <summary>
    ''' Opens the quantity dialog. It picks target rows (all rows, else the selected rows, else the
    ''' current row), applies overwrite/add/multiply to each, recomputes the amount and reports the
    ''' row count.
    ''' </summary>
    Private Sub Chg_SL()
        Dim Frm As New Frminput_Chg_SL

        ' A freshly created form is normally neither Nothing nor disposed, so this guard only
        ' returns early if construction yielded an unusable form.
        If Frm Is Nothing OrElse Frm.IsDisposed Then
            '--未实例化
            Exit Sub
        End If

        If Frm.ShowDialog <> Windows.Forms.DialogResult.OK Then
            '-----未选择修改
            Frm.Dispose()
            Exit Sub
        End If

        Dim Sel_Row_Flag As Boolean
        Dim Local_Sum_SL As Decimal

        Dim Old_SL As Decimal
        Dim Old_JE As Decimal

        Dim Sel_Row() As Integer
        Dim Row_index As Integer

        With Me

            ' Starts as an empty array (upper bound -1), so with no target rows the update loop is
            ' skipped and the message reports 0 rows.
            ReDim Sel_Row(-1)
            Row_index = -1

            Sel_Row_Flag = False

            Old_SL = 0
            Old_JE = 0

            '----先取StartRowIndex之前选中的行
            For i As Integer = .DGV.Rows.Count - 1 To 0 Step -1
                '------是否选择全部行
                If Frm.OptRow_All.Checked Then
                    '----先增加一行
                    Row_index += 1
                    ' Rows are collected from last to first, so Sel_Row holds indices in
                    ' descending order and updates run bottom-up.
                    ReDim Preserve Sel_Row(Row_index)
                    Sel_Row(Row_index) = i
                    Sel_Row_Flag = True
                Else
                    If .DGV.Rows(i).Selected Then
                        '----先增加一行
                        Row_index += 1
                        ReDim Preserve Sel_Row(Row_index)
                        Sel_Row(Row_index) = i
                        Sel_Row_Flag = True
                    End If
                End If
            Next

            ' Falls back to the current cell's row only when the first pass found nothing.
            If Sel_Row_Flag = False Then
                '----再检查是否有选中行
                If .DGV.CurrentRow Is Nothing = False Then
                    '----先增加一行
                    Row_index += 1
                    ReDim Preserve Sel_Row(Row_index)
                    Sel_Row(Row_index) = .DGV.CurrentRow.Index
                    Sel_Row_Flag = True
                End If
            End If

            Dim tmprw As DataGridViewRow

            For i As Integer = 0 To Sel_Row.GetUpperBound(0)
                tmprw = .DGV.Rows(Sel_Row(i))

                ' The pre-edit quantity and amount are captured before any change so JE_Row_Chg
                ' can receive the old values.
                Old_SL = CDec(tmprw.Cells("数量").Value)
                Old_JE = CDec(tmprw.Cells("金额").Value)

                ' Example with quantity 5 and TxtSL "2": overwrite gives 2, add gives 7, multiply
                ' gives 10.
                If Frm.OptSL_New.Checked Then
                    '---------【覆盖数量】
                    Local_Sum_SL = CDec(Frm.TxtSL.Text)
                End If

                If Frm.OptSL_Add.Checked Then
                    '--------【增加数量】
                    Local_Sum_SL = CDec(Frm.TxtSL.Text) + tmprw.Cells("数量").Value
                End If

                If Frm.OptSL_x.Checked Then
                    '--------【数量乘以】
                    Local_Sum_SL = CDec(Frm.TxtSL.Text) * tmprw.Cells("数量").Value
                End If

                ' Values at or above OC_Max_Val abort the whole operation; rows already processed
                ' in this run keep their new quantities and amounts.
                If Local_Sum_SL < OC_Max_Val Then
                    tmprw.Cells("数量").Value = Local_Sum_SL
                Else
                    MessageBox.Show("第 " & (tmprw.Index + 1).ToString & " 行的数量过大，修改失败！")
                    Frm.Dispose()
                    Exit Sub
                End If

                ' With 成本单价 3 and the new quantity 7 from the add example, 金额 becomes 21.
                tmprw.Cells("金额").Value = tmprw.Cells("数量").Value * tmprw.Cells("成本单价").Value

                ' Mode 3 receives the updated row plus its old quantity and amount, matching how
                ' Add_SL and Replae_SL report their changes.
                Call JE_Row_Chg(3, tmprw, Old_SL, Old_JE)
            Next

            ' Counts target rows from the array bound, so the reported number equals rows updated
            ' only when no row hit the size limit.
            MessageBox.Show("已对 " & (Sel_Row.GetUpperBound(0) + 1) & " 行的商品做了数量修改。", "操作完成", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End With

        ' Frm is disposed on every exit path: cancelled dialog, oversize abort, and normal
        ' completion.
        Frm.Dispose()
    End Sub
#End Region

    ''' <summary>
    ''' Returns False only for "新增" without either save permission, after closing the form. Every
    ''' other path returns True, including unknown mode strings, which change nothing beyond the
    ''' date check.
    ''' </summary>
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        ' Runs before the mode switch, so the date picker is disabled for every mode when the user
        ' may not change the document date.
        If Not OC_Check_Ygqx("录入单据时制单日期允许更改", False, "") Then DTPrq.Enabled = False

        Select Case _Work_State_str
            Case "查看"
                Call Lock_All()
            Case "新增"
                ' Opening a new document needs at least one of the two save permissions; with
                ' neither, the form refuses to open.
                If OC_Check_Ygqx("库存转仓_存为待审核单", False, "") = False And OC_Check_Ygqx("库存转仓_存为正式单", False, "") = False Then
                    MsgBox("权限不够:您没有【保存为待审核单、正式单】的权限！")

                    '---------取消窗体
                    Me.Close()
                    Return False
                End If
            ' A pending document the user may not edit falls back to the same locked view as "查看".
            Case "更改待审核单"
                '------只有打开后录入的，才检查更改权限
                If OC_Check_Ygqx("库存转仓_待审核单_更改", False, "") = False Then
                    Call Lock_All()
                End If
        End Select

        Return True
    End Function

    ''' <summary>
    ''' With Prompt_Flag True the user is asked only when the grid already has a data source with at
    ''' least one row. Otherwise the form is reset unconditionally.
    ''' </summary>
    Private Sub Clear_val(ByVal Prompt_Flag As Boolean)
        If Prompt_Flag Then
            '---询问是否要取消########################################################
            If Not IsNothing(DGV.DataSource) Then
                If DGV.Rows.Count > 0 Then
                    If MessageBox.Show("您确认要将当前窗口录入的内容清空吗？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If
        End If

        '----清空dgv
        Call Dgv_init()

        DTPrq.Value = Now
        Call JE_Row_Chg(4, Nothing, 0, 0)

        txtStoreName.Text = OC_Curr_StoreName   '-----4-4、店名
        txtgh.Text = OC_Curr_Gh       '------量4-5、员工号
        Sou_djbh = ""                          '----参照单号
        Sou_Dj_Type = ""                       '----参照单据类型

        ' Takes a fresh document number of the transfer type for the new document.
        Txtdjbh.Text = GetORSet_New_Djbh(YwDj_Type.Zc_zsd, False, True)


        Call Fill_Ywdjbz(cmbdjbz)

        ' The remark combo is filled with choices but left blank for the new document.
        cmbdjbz.Text = ""

        ' The source and target warehouse lists use different document types and flag values, so
        ' their contents can differ.
        Call Fill_Ck(cmbckout, YwDj_Type.Lsd, False, True, True)
        Call Fill_Ck(cmbckin, YwDj_Type.Zc_zsd, False, False, False)

        '----当前机器的10进制计算机编号
        txtjqbh.Text = OC_Curr_jqbh

        ' Focus goes to the source warehouse, the first header field to fill after a reset.
        cmbckout.Focus()
    End Sub

#Region "dgv设置"
    ''' <summary>
    ''' Builds the 40 grid columns, indices 0 to 39, in the parallel name/type/visibility/sort
    ''' arrays. It trims the arrays, creates a DataTable from them and binds it to DGV through
    ''' Class_Dgv, then sets read-only rules and colours. Column order here is the grid's column
    ''' order.
    ''' </summary>
    Private Sub Dgv_init()
        Dim DgvCol_index As Integer = 0

        ' Every entry must set name, type and visibility at the same index; the three arrays are
        ' read in step when the table and grid are built.
        DGVCOL_name(DgvCol_index) = "序号"
        DGVCOL_Type(DgvCol_index) = GetType(Int32)
        DGVCOL_DispFlag(DgvCol_index) = True
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "商品编号"
        DGVCOL_Type(DgvCol_index) = GetType(System.String)
        DGVCOL_DispFlag(DgvCol_index) = True
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "条形码"
        DGVCOL_Type(DgvCol_index) = GetType(System.String)
        DGVCOL_DispFlag(DgvCol_index) = True
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "商品名称"
        DGVCOL_Type(DgvCol_index) = GetType(System.String)
        DGVCOL_DispFlag(DgvCol_index) = True
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "颜色"
        DGVCOL_Type(DgvCol_index) = GetType(System.String)
        DGVCOL_DispFlag(DgvCol_index) = True
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "尺码"
        DGVCOL_Type(DgvCol_index) = GetType(System.String)
        DGVCOL_DispFlag(DgvCol_index) = True
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "单位"
        DGVCOL_Type(DgvCol_index) = GetType(System.String)
        DGVCOL_DispFlag(DgvCol_index) = True
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "成本单价"
        DGVCOL_Type(DgvCol_index) = GetType(System.Decimal)
        DGVCOL_DispFlag(DgvCol_index) = True
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "数量"
        DGVCOL_Type(DgvCol_index) = GetType(Decimal)
        DGVCOL_DispFlag(DgvCol_index) = True
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "金额"
        DGVCOL_Type(DgvCol_index) = GetType(Decimal)
        DGVCOL_DispFlag(DgvCol_index) = True
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "转出仓库库存"
        DGVCOL_Type(DgvCol_index) = GetType(Decimal)
        DGVCOL_DispFlag(DgvCol_index) = True
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "转入仓库库存"
        DGVCOL_Type(DgvCol_index) = GetType(Decimal)
        DGVCOL_DispFlag(DgvCol_index) = True
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "备注"
        DGVCOL_Type(DgvCol_index) = GetType(System.String)
        DGVCOL_DispFlag(DgvCol_index) = True
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "款式编码"
        DGVCOL_Type(DgvCol_index) = GetType(System.String)
        DGVCOL_DispFlag(DgvCol_index) = True
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "类别"
        DGVCOL_Type(DgvCol_index) = GetType(System.String)
        DGVCOL_DispFlag(DgvCol_index) = True
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "货架号"
        DGVCOL_Type(DgvCol_index) = GetType(System.String)
        DGVCOL_DispFlag(DgvCol_index) = True
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "季节"
        DGVCOL_Type(DgvCol_index) = GetType(System.String)
        DGVCOL_DispFlag(DgvCol_index) = True
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "产地"
        DGVCOL_Type(DgvCol_index) = GetType(System.String)
        DGVCOL_DispFlag(DgvCol_index) = True
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "品牌"
        DGVCOL_Type(DgvCol_index) = GetType(System.String)
        DGVCOL_DispFlag(DgvCol_index) = True
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "其它属性"
        DGVCOL_Type(DgvCol_index) = GetType(System.String)
        DGVCOL_DispFlag(DgvCol_index) = True
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        ' 当前仓库库存 (index 20) is the last visible column. From 总库存数 on, every column is created but
        ' hidden.
        DGVCOL_name(DgvCol_index) = "当前仓库库存"
        DGVCOL_Type(DgvCol_index) = GetType(System.Decimal)
        DGVCOL_DispFlag(DgvCol_index) = True
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "总库存数"
        DGVCOL_Type(DgvCol_index) = GetType(System.Decimal)
        DGVCOL_DispFlag(DgvCol_index) = False
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "库存下限"
        DGVCOL_Type(DgvCol_index) = GetType(System.Decimal)
        DGVCOL_DispFlag(DgvCol_index) = False
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1


        DGVCOL_name(DgvCol_index) = "吊牌价"
        DGVCOL_Type(DgvCol_index) = GetType(System.Decimal)
        DGVCOL_DispFlag(DgvCol_index) = False
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "零售价"
        DGVCOL_Type(DgvCol_index) = GetType(System.Decimal)
        DGVCOL_DispFlag(DgvCol_index) = False
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "零售折扣"
        DGVCOL_Type(DgvCol_index) = GetType(System.Decimal)
        DGVCOL_DispFlag(DgvCol_index) = False
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "最低零售折扣"
        DGVCOL_Type(DgvCol_index) = GetType(System.Decimal)
        DGVCOL_DispFlag(DgvCol_index) = False
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1


        DGVCOL_name(DgvCol_index) = "会员价"
        DGVCOL_Type(DgvCol_index) = GetType(System.Decimal)
        DGVCOL_DispFlag(DgvCol_index) = False
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "批发价"
        DGVCOL_Type(DgvCol_index) = GetType(System.Decimal)
        DGVCOL_DispFlag(DgvCol_index) = False
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "进货价"
        DGVCOL_Type(DgvCol_index) = GetType(System.Decimal)
        DGVCOL_DispFlag(DgvCol_index) = False
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "最后进货价"
        DGVCOL_Type(DgvCol_index) = GetType(System.Decimal)
        DGVCOL_DispFlag(DgvCol_index) = False
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1


        DGVCOL_name(DgvCol_index) = "返点商品"
        DGVCOL_Type(DgvCol_index) = GetType(System.Boolean)
        DGVCOL_DispFlag(DgvCol_index) = False
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "返点率"
        DGVCOL_Type(DgvCol_index) = GetType(System.Decimal)
        DGVCOL_DispFlag(DgvCol_index) = False
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1


        DGVCOL_name(DgvCol_index) = "积分商品"
        DGVCOL_Type(DgvCol_index) = GetType(System.Boolean)
        DGVCOL_DispFlag(DgvCol_index) = False
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1


        DGVCOL_name(DgvCol_index) = "特价商品"
        DGVCOL_Type(DgvCol_index) = GetType(System.Boolean)
        DGVCOL_DispFlag(DgvCol_index) = False
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "建档时间"
        DGVCOL_Type(DgvCol_index) = GetType(System.String)
        DGVCOL_DispFlag(DgvCol_index) = False
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "最后变更时间"
        DGVCOL_Type(DgvCol_index) = GetType(System.String)
        DGVCOL_DispFlag(DgvCol_index) = False
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "最后进货时间"
        DGVCOL_Type(DgvCol_index) = GetType(System.String)
        DGVCOL_DispFlag(DgvCol_index) = False
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        DGVCOL_name(DgvCol_index) = "商品简介"
        DGVCOL_Type(DgvCol_index) = GetType(System.String)
        DGVCOL_DispFlag(DgvCol_index) = False
        DGVCOL_Sort(DgvCol_index) = ""
        DgvCol_index += 1

        ' The last column does not increment DgvCol_index, so the index stays at 39 for the trims
        ' below.
        DGVCOL_name(DgvCol_index) = "图片路径"
        DGVCOL_Type(DgvCol_index) = GetType(System.String)
        DGVCOL_DispFlag(DgvCol_index) = False
        DGVCOL_Sort(DgvCol_index) = ""

        ' Trimming from the declared 101 slots to the filled count keeps unfilled Nothing names
        ' out of the DataTable loop. Later calls reuse these 40-slot arrays, so the column count
        ' must not grow past index 39 without enlarging them first. DGVCOL_Sort is not trimmed.
        ReDim Preserve DGVCOL_name(DgvCol_index)
        ReDim Preserve DGVCOL_Type(DgvCol_index)
        ReDim Preserve DGVCOL_DispFlag(DgvCol_index)

        Dt = New DataTable
        For i As Integer = 0 To DGVCOL_name.GetUpperBound(0)
            Dt.Columns.Add(DGVCOL_name(i), DGVCOL_Type(i))
        Next

        ' T_table_Name joins the form and grid names (frmkczc.DGV) to identify this grid's layout.
        With Class_Dgv
            .T_Add_NO = True
            .T_Dgv = DGV
            .T_Dt = Dt
            .T_RowHeadersVisible = True
            .T_SQLreader = Nothing
            .T_Sumcol_hjcols = New String() {}
            .T_Sumcol_Text = ""
            .T_table_Name = Me.Name & "." & DGV.Name
            .T_DGVCOL_name = Get_DGVCOL_Name
            .T_DGVCOL_DispFlag = Get_DGVCOL_DispFlag
            .OC_Dt_To_Dgv()
        End With

        ' Re-enables editing after a previous Lock_All; the per-column and whole-grid rules below
        ' then narrow it again.
        DGV.ReadOnly = False

        '----再设置DGV所有列不可排序
        For i As Integer = 0 To DGV.Columns.Count - 1
            ' Sorting is turned off for every column, so user clicks never reorder the rows and
            ' the row order stays the order of entry.
            DGV.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        '----设置单价和数量
        If BtnSave.Enabled And BtnSave.Visible Then

            ' When saving is possible only 数量 and 备注 are editable; every other column, including
            ' 成本单价 and 金额, stays read-only.
            For i As Integer = 0 To DGV.Columns.Count - 1
                '---判断列名是否只读
                Select Case DGV.Columns(i).Name
                    Case "数量", "备注"
                        DGV.Columns(i).ReadOnly = False
                    Case Else
                        DGV.Columns(i).ReadOnly = True
                End Select
            Next

        Else
            DGV.ReadOnly = True
        End If

        ' Permission rules are applied after the editability rules, and the edit-colour pass runs
        ' last so it reflects the final column states.
        Call Check_Qx()
        Call YwDjTable.Dgv_Set_Allow_Edit_Col_BackColor(DGV)
    End Sub


    Private Sub Check_Qx()
        ' Passes two column lists to Set_DGV_YgQx: the cost and amount columns, and the
        ' stock-quantity columns.
        Call Set_DGV_YgQx(DGV, New String() {"金额", "进货价", "最后进货价", "成本单价"}, New String() {"转出仓库库存", "转入仓库库存", "总库存数", "当前仓库库存"})

        ' The total-amount label is hidden separately when the user lacks the purchase-price
        ' permission.
        If Not OC_Check_Ygqx("查看进货价", False, "") Then
            Me.Lbhjje.Visible = False
        End If
    End Sub
#End Region

#Region "----快捷方式触发"
    ''' <summary>
    ''' Each shortcut runs only while its button or box is visible (and enabled where checked), so a
    ''' locked form ignores the editing keys.
    ''' </summary>
    Private Sub frmkczc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                If BtnSelect_spbh.Visible Then Call BtnSelect_spbh_Click(Me, Nothing)

            Case Keys.F1
                If TxtSpbh.Visible And TxtSpbh.Enabled Then TxtSpbh.Focus()

            Case Keys.F4
                ' F4 clears with prompting, unlike the silent clear on Load.
                If Btncls.Visible Then Call Clear_val(True)

            Case Keys.F7
                If Btndelrow.Visible Then Call Del_Row()

            Case Keys.F5
                If btnFind_dj.Visible And btnFind_dj.Enabled Then Call btnFind_dj_Click(Me, Nothing)
        End Select
    End Sub
#End Region

#Region "在DGV里增加行的通用程序"
    ''' <summary>
    ''' Finds the last grid row with the same 商品编号, 颜色 and 尺码, compared case-insensitively. It asks
    ''' the user how to merge the new quantity and applies add or replace itself. The return value
    ''' is 0 when nothing matched (or the dialog returned another result), -2 if the dialog was
    ''' unusable, 3 when the caller should add a new row, and 4 on cancel.
    ''' </summary>
    Private Function check_samp_sp(ByVal Add_Row_Field As _Ret_Input_Val) As Integer
        '----判断直接加数量，或者替换数量，或者新加一列
        '----ret: 1-加数量 2-替换数量 3-新加一行 4-取消
        Dim ret As Integer = 0
        ' Declared outside the loop so the matched row index is still available after Exit For.
        Dim i As Integer

        ' Scanning bottom-up means the dialog is shown for the most recently added matching row,
        ' and only for that one.
        For i = DGV.Rows.Count - 1 To 0 Step -1
            If DGV.Rows(i).Cells("商品编号").Value.ToString.ToUpper = Add_Row_Field.spbh.ToUpper And DGV.Rows(i).Cells("颜色").Value.ToString.ToUpper = Add_Row_Field.Ys.ToUpper And DGV.Rows(i).Cells("尺码").Value.ToString.ToUpper = Add_Row_Field.Cm.ToUpper Then
                ' The dialog receives the 1-based row number, that row's current quantity, the
                ' product code and the incoming quantity.
                Dim Add_sl_new As New frminput_samp_sp_proc(i + 1, DGV.Rows(i).Cells("数量").Value, Add_Row_Field.spbh, Add_Row_Field.sl, True)

                If Add_sl_new Is Nothing OrElse Add_sl_new.IsDisposed Then
                    '-----未实例化
                    Return -2
                End If

                Select Case Add_sl_new.ShowDialog
                    Case Windows.Forms.DialogResult.OK
                        '-----追加数量
                        ret = 1
                    Case Windows.Forms.DialogResult.Yes
                        '-----替换数量
                        ret = 2
                    Case Windows.Forms.DialogResult.Abort
                        '----增加一行
                        ret = 3
                    Case Windows.Forms.DialogResult.Cancel
                        '-----取消录入
                        ret = 4
                End Select

                ' The dialog is disposed as soon as its result is read; only one match is ever
                ' handled.
                Add_sl_new.Dispose()
                Exit For
            End If
        Next

        ' Without a match ret stays 0, so the out-of-range index i left by a full loop is never
        ' used.
        Select Case ret
            Case 1
                '----原行加数量
                Call Add_SL(i, Add_Row_Field.sl)
            Case 2
                '----原行改数量
                Call Replae_SL(i, Add_Row_Field.sl)
            Case 3
                '----添加一行

            Case Else
                '-----不添加
        End Select

        Return ret
    End Function

    ''' <summary>
    ''' Overwrites the row's quantity and recomputes the amount from 成本单价. For example, replacing 4
    ''' with 3 at cost 2.5 gives amount 7.5.
    ''' </summary>
    Private Sub Replae_SL(ByVal r As Integer, ByVal New_SL As Decimal)
        Dim Old_sl As Decimal, Old_je As Decimal

        '----原行改数量
        Old_sl = DGV.Rows(r).Cells("数量").Value          '----原数量
        Old_je = DGV.Rows(r).Cells("金额").Value
        DGV.Rows(r).Cells("数量").Value = New_SL
        ' The amount is derived from the cell just written, so it always matches the new quantity.
        DGV.Rows(r).Cells("金额").Value = DGV.Rows(r).Cells("数量").Value * DGV.Rows(r).Cells("成本单价").Value  '----新行的金额
        Call JE_Row_Chg(3, DGV.Rows(r), Old_sl, Old_je)
    End Sub

    ''' <summary>
    ''' Adds to the row's existing quantity. For example, 4 plus 3 gives 7, and at cost 2.5 the
    ''' amount becomes 17.5. Old values go to JE_Row_Chg mode 3.
    ''' </summary>
    Private Sub Add_SL(ByVal r As Integer, ByVal Add_SL As Decimal)
        Dim Old_sl As Decimal, Old_je As Decimal

        Old_sl = Me.DGV.Rows(r).Cells("数量").Value          '----原数量
        Old_je = Me.DGV.Rows(r).Cells("金额").Value
        ' Adds through the cell value, so the sum follows the column's Decimal type.
        Me.DGV.Rows(r).Cells("数量").Value = Me.DGV.Rows(r).Cells("数量").Value + Add_SL
        Me.DGV.Rows(r).Cells("金额").Value = Me.DGV.Rows(r).Cells("数量").Value * Me.DGV.Rows(r).Cells("成本单价").Value  '----新行的金额
        Call JE_Row_Chg(3, Me.DGV.Rows(r), Old_sl, Old_je)
    End Sub
#End Region

End Class
