Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx
''' <summary>
''' 商品打印标签（标价签/条码标签）：表格中每行一个商品及其打印数量，打印时按数量展开成标签行，
''' 由 Prn_Dj(表格, "商品标签") 交给报表打印
''' </summary>
Public Class frmDOC_Tool
    ''' <summary>
    ''' Title word for the form. An empty constructor argument gives "打印标价签".
    ''' </summary>
    Private Work_State As String
    ''' <summary>表格中列出的商品字段</summary>
    Private ReadOnly Sp_Cols() As String = {"商品编号", "商品名称", "条形码", "类别", "品牌", "单位", "产地", "季节", "颜色", "尺码", "货架号", "零售价", "会员价", "吊牌价", "批发价"}

    Public Sub New(ByVal _Work_State As String)
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        ' For example, passing "" gives the caption "商品打印标价签".
        Work_State = IIf(_Work_State = "", "打印标价签", _Work_State)
        Me.Text = "商品" & Work_State
        LBmain.Text = "商品" & Work_State
        Init_Dgv()
        ' Printing needs the print/export permission; adding rows does not.
        btnprn.Enabled = OC_Check_Ygqx("打印、导出", False, "")
    End Sub

    ''' <summary>
    ''' Columns are 序号, then each field of Sp_Cols in order, then 打印数量. Only 打印数量 can be edited.
    ''' </summary>
    Private Sub Init_Dgv()
        DGV.Columns.Clear()
        DGV.Columns.Add("序号", "序号")
        DGV.Columns("序号").ReadOnly = True
        DGV.Columns("序号").Width = 50
        For Each c As String In Sp_Cols
            DGV.Columns.Add(c, c)
            DGV.Columns(c).ReadOnly = True
            ' Price columns are recognised by the trailing 价. Add_Row uses the same test to format
            ' them.
            If c.EndsWith("价") Then
                DGV.Columns(c).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End If
        Next
        DGV.Columns.Add("打印数量", "打印数量")
        DGV.Columns("打印数量").ReadOnly = False
        DGV.Columns("打印数量").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dim YwDjTable As New Class_Ywdj_Table
        ' Colours the editable column so the user can see where to type.
        YwDjTable.Dgv_Set_Allow_Edit_Col_BackColor(DGV)
        Disp_Hj()
    End Sub

    ''' <summary>
    ''' 把一批商品加入表格（每个商品一行，打印数量取当前设定的数量）；不存在的商品编号跳过
    ''' </summary>
    Public Sub 批量增加行(ByRef Spbh_Arr() As String)
        ' A Nothing array adds nothing and shows no message.
        If Spbh_Arr Is Nothing Then Exit Sub
        Dim Not_Found As New List(Of String)
        ' The wait prompt is closed in Finally even if reading fails.
        Prompt_Proc_Disp("正在读取商品信息，请稍等。。。")
        Try
            For Each spbh As String In Spbh_Arr
                ' Blank entries are skipped silently and are not reported as missing.
                If spbh Is Nothing OrElse spbh.Trim = "" Then Continue For
                ' Each number gets the quantity currently in NUDsl. Adding the same number twice
                ' gives two rows. A read failure is also listed here, because Add_Row returns
                ' False for it.
                If Add_Row(spbh.Trim, CInt(NUDsl.Value)) = False Then Not_Found.Add(spbh)
            Next
        Finally
            Prompt_Proc_Close()
        End Try
        Disp_Hj()
        If Not_Found.Count > 0 Then
            ' Missing numbers are joined with commas, for example "A1,B2".
            MessageBox.Show("以下商品编号不存在，没有加入：" & vbCrLf & String.Join(",", Not_Found.ToArray), "提示")
        End If
    End Sub

    ''' <summary>
    ''' Returns True after appending one row for the product. Returns False if the product is not
    ''' found or the read fails; in that case the error message has already been shown.
    ''' </summary>
    Private Function Add_Row(ByVal Spbh As String, ByVal Sl As Integer) As Boolean
        Dim Rdr As OleDbDataReader = Nothing
        Try
            ' Single quotes are doubled so the number stays inside the SQL string literal.
            CNmain.RunSql("select * from [新商品信息] where [商品编号]='" & Replace(Spbh, "'", "''") & "'", Rdr)
            If IsNothing(Rdr) OrElse Not Rdr.Read() Then Return False
            Dim i As Integer = DGV.Rows.Add()
            Dim Row As DataGridViewRow = DGV.Rows(i)
            ' 序号 here is the row index plus one. The print grid renumbers it anyway.
            Row.Cells("序号").Value = i + 1
            For Each c As String In Sp_Cols
                Dim v As Object = Nothing
                Try
                    ' Reading a field the record does not have throws. That is caught and treated
                    ' as empty, so the cell shows "".
                    v = Rdr(c)
                Catch ex As Exception
                    v = Nothing
                End Try
                If v Is Nothing OrElse IsDBNull(v) Then
                    Row.Cells(c).Value = ""
                ElseIf c.EndsWith("价") Then
                    ' Prices are converted to Decimal and shown with the unit-price decimal
                    ' format.
                    Row.Cells(c).Value = OC_DbFiledVal_Ret_DecimalVal(v).ToString(LOA_Str_dj_xsd)
                Else
                    Row.Cells(c).Value = v.ToString
                End If
            Next
            Row.Cells("打印数量").Value = Sl
            Return True
        Catch ex As Exception
            MessageBox.Show("读取商品信息失败！" & vbCrLf & ex.Message, "提示")
            Return False
        Finally
            ' The reader is closed on every path, including the early Return False.
            If Not IsNothing(Rdr) Then Rdr.Close()
        End Try
    End Function

    ''' <summary>
    ''' Sums the quantities of all rows for the footer. Rows with quantities 3 and 5 give "共 2 个商品，8
    ''' 张标签".
    ''' </summary>
    Private Sub Disp_Hj()
        Dim n As Integer = 0
        For Each r As DataGridViewRow In DGV.Rows
            n += Row_Sl(r)
        Next
        lbhj.Text = "共 " & DGV.Rows.Count & " 个商品，" & n & " 张标签"
    End Sub

    ''' <summary>
    ''' Missing or non-numeric quantities count as 0, and negatives are raised to 0. Val then CInt
    ''' rounds, so "2.6" counts as 3.
    ''' </summary>
    Private Function Row_Sl(ByVal r As DataGridViewRow) As Integer
        Dim v As Object = r.Cells("打印数量").Value
        If v Is Nothing OrElse Not IsNumeric(v) Then Return 0
        Return Math.Max(0, CInt(Val(v.ToString)))
    End Function

    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
        If txtspbh.Text.Trim = "" Then Exit Sub
        批量增加行(New String() {txtspbh.Text.Trim})
        txtspbh.Text = ""
        txtspbh.Focus()
    End Sub

    Private Sub txtspbh_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtspbh.KeyDown
        ' Enter in the number box works like the Add button.
        If e.KeyCode = Keys.Enter Then btnadd_Click(sender, e)
    End Sub

    Private Sub btnset_sl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnset_sl.Click
        For Each r As DataGridViewRow In DGV.Rows
            ' Overwrites every row's quantity with the value in NUDsl.
            r.Cells("打印数量").Value = CInt(NUDsl.Value)
        Next
        Disp_Hj()
    End Sub

    Private Sub btndel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndel.Click
        Dim YwDjTable As New Class_Ywdj_Table
        YwDjTable.Dgv_Del_Select_Row(DGV)
        Disp_Hj()
    End Sub

    Private Sub btnclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclear.Click
        ' An empty grid skips the confirmation entirely.
        If DGV.Rows.Count = 0 Then Exit Sub
        If MessageBox.Show("您确认要清空表格吗？", "清空", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            DGV.Rows.Clear()
            Disp_Hj()
        End If
    End Sub

    Private Sub DGV_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellEndEdit
        ' Only the quantity column is checked. A missing, non-numeric or negative value is reset
        ' to 1.
        If DGV.Columns(e.ColumnIndex).Name = "打印数量" Then
            Dim v As Object = DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            If v Is Nothing OrElse Not IsNumeric(v) OrElse Val(v.ToString) < 0 Then
                MessageBox.Show("请输入正确的打印数量！", "提示")
                DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 1
            End If
        End If
        ' Totals are refreshed after any edit, not only quantity edits.
        Disp_Hj()
    End Sub

    ''' <summary>
    ''' 按打印数量展开成每张标签一行的表格
    ''' </summary>
    Private Function Creat_Prn_Dgv() As DataGridView
        ' Builds a throwaway grid with every column except 打印数量. Each source row is repeated
        ' Row_Sl times, and 序号 runs over the whole output. Quantities 2, 0 and 3 give five rows
        ' numbered 1 to 5, and the zero row disappears.
        Dim P As New DataGridView
        ' Without the new-row placeholder, Rows.Count is exactly the number of labels.
        P.AllowUserToAddRows = False
        For Each c As DataGridViewColumn In DGV.Columns
            If c.Name = "打印数量" Then Continue For
            P.Columns.Add(c.Name, c.HeaderText)
        Next
        Dim n As Integer = 0
        For Each r As DataGridViewRow In DGV.Rows
            For k As Integer = 1 To Row_Sl(r)
                n += 1
                Dim i As Integer = P.Rows.Add()
                For Each c As DataGridViewColumn In P.Columns
                    P.Rows(i).Cells(c.Name).Value = r.Cells(c.Name).Value
                Next
                P.Rows(i).Cells("序号").Value = n
            Next
        Next
        Return P
    End Function

    Private Sub btnprn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprn.Click
        ' Commits a quantity still being typed so it counts in the expansion.
        DGV.EndEdit()
        If DGV.Rows.Count = 0 Then
            MessageBox.Show("表格中没有商品，请先增加要打印标签的商品！", "提示")
            Exit Sub
        End If
        Dim P As DataGridView = Creat_Prn_Dgv()
        ' Rows exist, but every quantity evaluates to 0.
        If P.Rows.Count = 0 Then
            MessageBox.Show("打印数量都为0，没有要打印的标签！", "提示")
            Exit Sub
        End If
        Try
            ' The expanded grid is handed to the report under the name "商品标签".
            Prn_Dj(P, "商品标签")
        Catch ex As Exception
            MessageBox.Show("打印标签失败！" & vbCrLf & ex.Message, "提示")
        Finally
            ' The temporary grid is disposed whether printing succeeds or fails.
            P.Dispose()
        End Try
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub
End Class
