' Shows the transactions listed in MyQTLS.Mdl_QTLS.JYGQ_REC in a read-only grid and lets the user
' pick one of them. On load, Dgv_init builds the column arrays and an empty DataTable, then
' Dgv_Load adds one row per record. F2, double-click, Space or Enter all go through Select_Rec,
' which asks for confirmation, stores the chosen 序号 in TC_REC_NUM and closes the form with OK. F5
' closes it with Cancel, and the caller reads TC_REC_NUM afterwards.
Option Compare Text
Imports System.Data.SqlClient
Imports System.Data.OleDb
Public Class frmqt_jytc
    ''' <summary>
    ''' These three arrays are parallel by index. They start with room for 101 entries and are
    ''' trimmed in Dgv_init to the columns actually defined.
    ''' </summary>
    Private DGVCOL_name(100) As String
    Private DGVCOL_Type(100) As System.Type
    Private DGVCOL_DispFlag(100) As Boolean
    Private Class_Dgv As New Class_SQLRD_DT_DGV
    Private Dt As New DataTable
    ''' <summary>
    ''' Stays -1 unless the user confirms a row. It then holds that row's 序号, which equals its
    ''' JYGQ_REC index because Dgv_Load numbers rows with its loop counter.
    ''' </summary>
    Public TC_REC_NUM As Integer = -1
    Public Sub New()
        InitializeComponent()
        MyProg.Mdl_公共子程序.SetIcon(Me)
    End Sub
    Private Sub frmqt_jytc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dgv_init()
        Dgv_Load()
    End Sub
    Private Sub me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                btnok_Click(Me, Nothing)
            Case Keys.F5
                Btncancel_Click(Me, Nothing)
        End Select
    End Sub
    Public ReadOnly Property Get_DGVCOL_Name() As String()
        Get
            Return (DGVCOL_name)
        End Get
    End Property
    Public ReadOnly Property Get_DGVCOL_DispFlag() As Boolean()
        Get
            Return (DGVCOL_DispFlag)
        End Get
    End Property
    Private Sub Dgv_init()
        Dim a As Integer = 0
        DGVCOL_name(a) = "序号" : DGVCOL_Type(a) = GetType(Integer) : DGVCOL_DispFlag(a) = True : a = a + 1
        DGVCOL_name(a) = "业务类型" : DGVCOL_Type(a) = GetType(String) : DGVCOL_DispFlag(a) = True : a = a + 1
        DGVCOL_name(a) = "挂起时间" : DGVCOL_Type(a) = GetType(Date) : DGVCOL_DispFlag(a) = True : a = a + 1
        DGVCOL_name(a) = "数量" : DGVCOL_Type(a) = GetType(Decimal) : DGVCOL_DispFlag(a) = True : a = a + 1
        DGVCOL_name(a) = "金额" : DGVCOL_Type(a) = GetType(Decimal) : DGVCOL_DispFlag(a) = True : a = a + 1
        DGVCOL_name(a) = "会员卡号" : DGVCOL_Type(a) = GetType(String) : DGVCOL_DispFlag(a) = True
        ' After the last column a is 5, so each array shrinks to indices 0 to 5 and the loop below
        ' adds exactly six DataTable columns.
        ReDim Preserve DGVCOL_name(a) : ReDim Preserve DGVCOL_Type(a) : ReDim Preserve DGVCOL_DispFlag(a)
        Dt = New DataTable
        For I As Integer = 0 To DGVCOL_name.GetUpperBound(0)
            Dt.Columns.Add(DGVCOL_name(I), DGVCOL_Type(I))
        Next
        With Class_Dgv
            .T_Add_NO = True
            .T_Dgv = Me.DGV : .T_Dt = Dt : .T_RowHeadersVisible = True : .T_SQLreader = Nothing
            .T_Sumcol_hjcols = New String() {} : .T_Sumcol_Text = ""
            .T_table_Name = Me.Name & "." & Me.DGV.Name
            .T_DGVCOL_name = Get_DGVCOL_Name : .T_DGVCOL_DispFlag = Get_DGVCOL_DispFlag
            .OC_Dt_To_Dgv()
        End With
        Me.DGV.ReadOnly = True
    End Sub
    Private Sub Dgv_Load()
        ' The loop starts at 1, so JYGQ_REC is read as 1-based. When JYGQ_TotalNum is 0 the grid
        ' stays empty.
        For I As Integer = 1 To MyQTLS.Mdl_QTLS.JYGQ_TotalNum
            Dim rList As DataRow = Dt.NewRow() '产生一个新行
            rList("序号") = I
            ' A true th_flag shows the row as 退货, otherwise as 销售.
            rList("业务类型") = IIf(MyQTLS.Mdl_QTLS.JYGQ_REC(I).th_flag, "退货", "销售")
            rList("挂起时间") = MyQTLS.Mdl_QTLS.JYGQ_REC(I).rq
            rList("数量") = MyQTLS.Mdl_QTLS.JYGQ_REC(I).hjsl
            rList("金额") = MyQTLS.Mdl_QTLS.JYGQ_REC(I).hjje
            rList("会员卡号") = MyQTLS.Mdl_QTLS.JYGQ_REC(I).hykh
            Dt.Rows.Add(rList)
        Next
        Me.DGV.DataSource = Dt
    End Sub
    Private Sub Btncancel_Click(sender As Object, e As EventArgs) Handles Btncancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles btnok.Click
        Select_Rec()
    End Sub
    Private Sub DGV_DoubleClick(sender As Object, e As EventArgs) Handles DGV.DoubleClick
        Select_Rec()
    End Sub
    Private Sub DGV_KeyDown(sender As Object, e As KeyEventArgs) Handles DGV.KeyDown
        If {Keys.Space, Keys.Enter}.Contains(e.KeyCode) = True Then
            Select_Rec()
        End If
    End Sub
    Private Sub Select_Rec()
        ' Answering No exits and leaves the dialog open with TC_REC_NUM unchanged. Only Yes
        ' reaches the assignment and the OK result, which closes the form.
        If DGV.CurrentRow Is Nothing Then
            MessageBox.Show("请先选持一笔要弹出的记录！") : Exit Sub
        ElseIf MessageBox.Show("您确认要弹出第 " & DGV.CurrentRow.Cells("序号").Value.ToString & " 笔交易吗？" & vbCr & "注:弹出后此笔记录将不再保留！", "弹出", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            Exit Sub
        Else
            TC_REC_NUM = CInt(DGV.CurrentRow.Cells("序号").Value)
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub frmqt_jytc_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        DGVHeight_Add()
    End Sub
    ''' <summary>
    ''' This runs on Shown, after the grid has been bound. Each row's height is multiplied by 2.5
    ''' and stored back as an integer, so a 22-pixel row becomes 55.
    ''' </summary>
    Private Sub DGVHeight_Add()
        If DGV.DataSource Is Nothing Then Exit Sub
        For I As Integer = 0 To Me.DGV.Rows.Count - 1
            Me.DGV.Rows(I).Height = Me.DGV.Rows(I).Height * 2.5
        Next
    End Sub
End Class
