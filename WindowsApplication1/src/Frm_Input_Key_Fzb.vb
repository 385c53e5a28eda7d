' Lets the user pick products from a grid of search results and hands the chosen product codes
' back to the caller. The constructor stores the search text and warehouse name and builds an
' empty 36-column grid. When the form is first shown, Dgv_LoadSp rebuilds the grid, applies field
' permissions and fills it from the query. Confirming with the OK button, a double-click, Enter or
' Space copies each selected row's 商品编号 into Select_Sp, which the caller reads through
' Get_Select_Sp after an OK result.
Option Compare Text
Option Explicit On
Imports WindowsApplication1.MyProg
Public Class Frm_Input_Key_Fzb
    '（表格DGV的处理）====================================================================
    Private Class_Dgv As New Class_SQLRD_DT_DGV   '表格处理    
    ''' <summary>
    ''' Stays Nothing until Btnok_Click finds at least one selected row; it is filled in grid row
    ''' order, not in the order the rows were clicked.
    ''' </summary>
    Private Select_Sp As String() = Nothing     '选择的商品
    Private Dgv_Name As String
    Public ReadOnly Property Get_Select_Sp() As String()
        Get
            Get_Select_Sp = Select_Sp    ''返回已选择的商品编号
        End Get
    End Property
    ''' <summary>
    ''' Start with 101 slots each; Dgv_init trims all three to the 36 columns it defines, so their
    ''' indexes stay aligned.
    ''' </summary>
    Private DGVCOL_name(100) As String    '定义表格的列名
    Private DGVCOL_Type(100) As Type   '定义表格的类型
    Private DGVCOL_DispFlag(100) As Boolean   '定义表格的列是否显示的标记
    Private DT As New DataTable    '需要中转DataTable到表格控件中

    ''' <summary>
    ''' Set once by the constructor and used only when the form is shown.
    ''' </summary>
    Private Find_Spbh_Str As String = "" : Private Ckname As String = ""
    Public Sub New(_Find_Spbh_Str As String, _Ckname As String)
        InitializeComponent()
        Call SetIcon(Me)   '设置窗体的图标

        Find_Spbh_Str = _Find_Spbh_Str : Ckname = _Ckname       '定义变量
        ' Runs before the form appears so the grid already has its columns even if no search is
        ' loaded.
        Call Dgv_init()        '表格初始化

    End Sub
    '定义表格初始化的参数代码============================================================
    Private Sub Dgv_init()
        ' These names are the keys used elsewhere: Btnok_Click reads 商品编号, and Check_Qx matches
        ' 进货价, 最后进货价, 成本单价, 当前仓库库存 and 总库存数, so renaming one here breaks those lookups.
        Dim i = 0
        DGVCOL_name(i) = "序号" : DGVCOL_Type(i) = GetType(Integer) : DGVCOL_DispFlag(i) = True : i = i + 1
        DGVCOL_name(i) = "商品编号" : DGVCOL_Type(i) = GetType(String) : DGVCOL_DispFlag(i) = True : i = i + 1
        DGVCOL_name(i) = "款号" : DGVCOL_Type(i) = GetType(String) : DGVCOL_DispFlag(i) = True : i = i + 1
        DGVCOL_name(i) = "条形码" : DGVCOL_Type(i) = GetType(String) : DGVCOL_DispFlag(i) = True : i = i + 1
        DGVCOL_name(i) = "款式编码" : DGVCOL_Type(i) = GetType(String) : DGVCOL_DispFlag(i) = True : i = i + 1
        DGVCOL_name(i) = "商品名称" : DGVCOL_Type(i) = GetType(String) : DGVCOL_DispFlag(i) = True : i = i + 1
        DGVCOL_name(i) = "颜色" : DGVCOL_Type(i) = GetType(String) : DGVCOL_DispFlag(i) = True : i = i + 1
        DGVCOL_name(i) = "尺码" : DGVCOL_Type(i) = GetType(String) : DGVCOL_DispFlag(i) = True : i = i + 1
        DGVCOL_name(i) = "类别" : DGVCOL_Type(i) = GetType(String) : DGVCOL_DispFlag(i) = True : i = i + 1
        DGVCOL_name(i) = "单位" : DGVCOL_Type(i) = GetType(String) : DGVCOL_DispFlag(i) = True : i = i + 1
        DGVCOL_name(i) = "当前仓库库存" : DGVCOL_Type(i) = GetType(Decimal) : DGVCOL_DispFlag(i) = True : i = i + 1
        DGVCOL_name(i) = "货架号" : DGVCOL_Type(i) = GetType(String) : DGVCOL_DispFlag(i) = True : i = i + 1
        DGVCOL_name(i) = "季节" : DGVCOL_Type(i) = GetType(String) : DGVCOL_DispFlag(i) = True : i = i + 1
        DGVCOL_name(i) = "产地" : DGVCOL_Type(i) = GetType(String) : DGVCOL_DispFlag(i) = True : i = i + 1
        DGVCOL_name(i) = "品牌" : DGVCOL_Type(i) = GetType(String) : DGVCOL_DispFlag(i) = True : i = i + 1
        DGVCOL_name(i) = "其它属性" : DGVCOL_Type(i) = GetType(String) : DGVCOL_DispFlag(i) = True : i = i + 1
        ' From here on the flag is False: these columns still exist in DT but are handed to
        ' Class_Dgv as not displayed.
        DGVCOL_name(i) = "总库存数" : DGVCOL_Type(i) = GetType(Decimal) : DGVCOL_DispFlag(i) = False : i = i + 1
        DGVCOL_name(i) = "库存下限" : DGVCOL_Type(i) = GetType(Decimal) : DGVCOL_DispFlag(i) = False : i = i + 1
        DGVCOL_name(i) = "吊牌价" : DGVCOL_Type(i) = GetType(Decimal) : DGVCOL_DispFlag(i) = False : i = i + 1
        DGVCOL_name(i) = "零售价" : DGVCOL_Type(i) = GetType(Decimal) : DGVCOL_DispFlag(i) = False : i = i + 1
        DGVCOL_name(i) = "零售折扣" : DGVCOL_Type(i) = GetType(Decimal) : DGVCOL_DispFlag(i) = False : i = i + 1
        DGVCOL_name(i) = "最低零售折扣" : DGVCOL_Type(i) = GetType(Decimal) : DGVCOL_DispFlag(i) = False : i = i + 1
        DGVCOL_name(i) = "会员价" : DGVCOL_Type(i) = GetType(Decimal) : DGVCOL_DispFlag(i) = False : i = i + 1
        DGVCOL_name(i) = "批发价" : DGVCOL_Type(i) = GetType(Decimal) : DGVCOL_DispFlag(i) = False : i = i + 1
        DGVCOL_name(i) = "进货价" : DGVCOL_Type(i) = GetType(Decimal) : DGVCOL_DispFlag(i) = False : i = i + 1
        DGVCOL_name(i) = "最后进货价" : DGVCOL_Type(i) = GetType(Decimal) : DGVCOL_DispFlag(i) = False : i = i + 1
        DGVCOL_name(i) = "成本单价" : DGVCOL_Type(i) = GetType(Decimal) : DGVCOL_DispFlag(i) = False : i = i + 1
        DGVCOL_name(i) = "返点商品" : DGVCOL_Type(i) = GetType(Boolean) : DGVCOL_DispFlag(i) = False : i = i + 1
        DGVCOL_name(i) = "返点率" : DGVCOL_Type(i) = GetType(Decimal) : DGVCOL_DispFlag(i) = False : i = i + 1
        DGVCOL_name(i) = "积分商品" : DGVCOL_Type(i) = GetType(Boolean) : DGVCOL_DispFlag(i) = False : i = i + 1
        DGVCOL_name(i) = "特价商品" : DGVCOL_Type(i) = GetType(Boolean) : DGVCOL_DispFlag(i) = False : i = i + 1
        DGVCOL_name(i) = "建档时间" : DGVCOL_Type(i) = GetType(String) : DGVCOL_DispFlag(i) = False : i = i + 1
        DGVCOL_name(i) = "最后变更时间" : DGVCOL_Type(i) = GetType(String) : DGVCOL_DispFlag(i) = False : i = i + 1
        DGVCOL_name(i) = "最后进货时间" : DGVCOL_Type(i) = GetType(String) : DGVCOL_DispFlag(i) = False : i = i + 1
        DGVCOL_name(i) = "商品简介" : DGVCOL_Type(i) = GetType(String) : DGVCOL_DispFlag(i) = False : i = i + 1
        ' No increment on the last column, so i holds its index for the ReDim below: 36 columns
        ' leave i = 35, so each array keeps entries 0 to 35.
        DGVCOL_name(i) = "图片路径" : DGVCOL_Type(i) = GetType(String) : DGVCOL_DispFlag(i) = False

        ' A later Dgv_init call only refills the same 36 entries, so adding a column here needs no
        ' other resize.
        ReDim Preserve DGVCOL_name(i)
        ReDim Preserve DGVCOL_Type(i)
        ReDim Preserve DGVCOL_DispFlag(i)
        '初始化临时的DataTable信息
        DT = New DataTable
        ' After the trim GetUpperBound is 35, so exactly the 36 defined columns are added.
        For i = 0 To DGVCOL_name.GetUpperBound(0)
            DT.Columns.Add(DGVCOL_name(i), DGVCOL_Type(i))
        Next
        '表格的初始化
        Class_Dgv.T_Add_NO = True '读取记录的时候增加序号
        Class_Dgv.T_Dgv = DGV      ' 需要通过表格来通道转移
        Class_Dgv.T_Dt = DT               '临时的Data_Table临时处理
        Class_Dgv.T_RowHeadersVisible = False '不显示左边的按钮
        Class_Dgv.T_SQLreader = Nothing
        Class_Dgv.T_Sumcol_hjcols = {}     '没有需要合计的列
        Class_Dgv.T_Sumcol_Text = ""
        Class_Dgv.T_table_Name = Dgv_Name
        ' The properties return the arrays themselves, not copies.
        Class_Dgv.T_DGVCOL_name = Get_DGVCOL_Name
        Class_Dgv.T_DGVCOL_DispFlag = Get_DGVCOL_DispFlag
        Call Class_Dgv.OC_Dt_To_Dgv()

        ' Set after OC_Dt_To_Dgv so the rebuilt grid is read-only and serves only for row
        ' selection.
        DGV.ReadOnly = True
    End Sub
    Public ReadOnly Property Get_DGVCOL_Name() As String()  '获取表格的所有列当前的名称
        Get
            Get_DGVCOL_Name = DGVCOL_name
        End Get
    End Property
    Public ReadOnly Property Get_DGVCOL_DispFlag() As Boolean()  '获取表格的所有列当前的是否显示的标记
        Get
            Get_DGVCOL_DispFlag = DGVCOL_DispFlag
        End Get
    End Property
    '填写表格内容
    Private Sub Dgv_LoadSp(Find_str As String, Ckname As String)
        ' In VB, Nothing also equals "", so a missing search text leaves the empty grid from the
        ' constructor unchanged.
        If Find_str = "" Then Exit Sub
        Call Dgv_init() '重新初始化表体
        ' Must follow Dgv_init, because Dgv_init rebuilds the columns and the permissions would
        ' otherwise be lost.
        Call Check_Qx() '表格每次装载数据的时候要检查字段的权限
        Me.Cursor = Cursors.WaitCursor
        Dim Sp As New Class_SP
        Dim sdr_Spinfo As OleDb.OleDbDataReader = Nothing  '读取商品的信息
        Try
            ' Searches with the "like" mode on the entered text for the given warehouse; RunSql
            ' returns the reader through sdr_Spinfo.
            Call CNmain.RunSql(filed_SP_Get_SQLSTR("", Find_str, "", "", "like", Ckname, "商品编号"), sdr_Spinfo)
            If Not sdr_Spinfo.HasRows Then
                If Not IsNothing(sdr_Spinfo) Then sdr_Spinfo.Close()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            '商品的字段信息
            Do While sdr_Spinfo.Read   '表格增加一行的显示内容
                Dim DR As DataRow = DT.NewRow
                ' The serial number is taken before the row is added: the first row gets 0 + 1 =
                ' 1, and the third gets 2 + 1 = 3.
                Call filed_SP_DR_ADD(DR, sdr_Spinfo, DT.Rows.Count + 1, Ckname)
                DT.Rows.Add(DR)
            Loop
            DGV.DataSource = DT
        Catch ex As Exception
            ' The cursor reset and reader close in Finally run on this path too.
            MsgBox("表格增加新记录失败！" + vbCrLf + vbCrLf + ex.Message, vbCritical)
        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(sdr_Spinfo) Then sdr_Spinfo.Close()
        End Try
    End Sub

    '表格的设置
    Private Sub Btndgvset_Click(sender As Object, e As System.EventArgs) Handles Btndgvset.Click
        Dim Dgvmenu As New frmDgvMenu(Me.Parent, DGV, Dgv_Name, DGVCOL_name, Get_DGVCOL_DispFlag)
        If Dgvmenu Is Nothing OrElse Dgvmenu.IsDisposed Then Exit Sub
        Dgvmenu.Left = MousePosition.X
        Dgvmenu.Top = MousePosition.Y
        Call Dgvmenu.ShowDialog()
        Dgvmenu.Dispose()
        ' Reapplied after the settings menu closes, so the permission rules from Set_DGV_YgQx are
        ' applied last.
        Call Check_Qx() '字段权限
    End Sub
 
    Private Sub Check_Qx() '表格中的每个字段的权限
        ' Only 进货价, 最后进货价 and 成本单价 from MM, and both KC names, match columns in this grid.
        Dim MM As String() = {"单价", "金额", "进货价", "最后进货价", "成本单价"}
        Dim KC As String() = {"当前仓库库存", "总库存数"}
        Call Set_DGV_YgQx(DGV, MM, KC)
    End Sub
    Private Sub Btnclose_Click(sender As Object, e As System.EventArgs) Handles Btnclose.Click
        ' Select_Sp is left as it was, so the caller should read it only after an OK result.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    '（表格的选取）================================================================
    Private Sub Btnok_Click(sender As Object, e As System.EventArgs) Handles Btnok.Click
        ' With no selected row a message is shown and DialogResult is not set, so the form stays
        ' open.
        Dim Count As Int32 = 0
        For Each Dr As DataGridViewRow In DGV.Rows
            If Dr.Selected Then
                ReDim Preserve Select_Sp(Count)
                ' Reads the column by name, so it depends on the 商品编号 column defined in Dgv_init.
                Select_Sp(Count) = Dr.Cells("商品编号").Value.ToString
                Count = Count + 1
            End If
        Next
        If Count = 0 Then MsgBox("请先选择表格中的商品！", vbInformation) : Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub DGV_DoubleClick(sender As Object, e As System.EventArgs) Handles DGV.DoubleClick '双击条码表格
        ' Btnok_Click uses neither argument, so passing Nothing is enough.
        Call Btnok_Click(Me, Nothing)
    End Sub
    Private Sub DGV_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyDown
        ' Enter and Space confirm exactly as the OK button does.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Space Then Call Btnok_Click(Me, Nothing)
    End Sub
    Private Sub DGV_ColumnHeaderMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        ' Runs after every header click, which is also how the user sorts the grid.
        Call Class_Dgv.OC_Dgv_XH_rewrite()
    End Sub
    Private Sub Frm_Input_Key_Fzb_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Loading here rather than in the constructor lets the form appear first, with the wait
        ' cursor showing during the query.
        Call Dgv_LoadSp(Find_Spbh_Str, Ckname) '按录入的编号装载商品
        ' Gives the grid keyboard focus so Enter or Space can confirm right away.
        DGV.Focus()
    End Sub
End Class
