Option Compare Text
Imports System.Data.OleDb

''' <summary>
''' 读取器、数据表到表格：把 SQL 读取器装入 DataTable，加序号列、选取列、小计行与合计行，
''' 再绑定到 DataGridView，并按 表格格式（对齐、格式、列宽）与 表格列设置（每个表格的列顺序、显示、列宽）设置列。
''' 用法：设置 T_Dt、T_SQLreader、T_Dgv、T_Sumcol_Text、T_Sumcol_hjcols、T_Add_NO、T_RowHeadersVisible、T_table_Name，
''' 然后调用 OC_SQLreader_fill_DT → OC_DT_Add_SumRow → OC_Dt_To_Dgv。
''' </summary>
Public Class Class_SQLRD_DT_DGV
    ''' <summary>
    ''' The four constants are the sequence column name, the checkbox column name, the default
    ''' grand-total label and the subtotal suffix. The sequence name also matters when reading: a
    ''' reader field with the same name shares the inserted sequence column. Because of Option
    ''' Compare Text, every = test on these strings in this class ignores case.
    ''' </summary>
    Public Const Con_XH_ColName As String = "序号"
    Public Const Con_Select_ColName As String = "选取"
    Public Const Con_SumRow_Text As String = "合计"
    Public Const Con_XjRow_Text As String = "小计"

    ''' <summary>
    ''' T_Dt is the working table that every step reads and writes. OC_SQLreader_fill_DT and
    ''' OC_Dt_To_Dgv create it when it is Nothing.
    ''' </summary>
    Public T_Dt As DataTable
    Public T_SQLreader As OleDbDataReader
    Public T_Dgv As DataGridView
    Public T_table_Name As String = ""
    Public T_Add_NO As Boolean = False
    Public T_Add_Select As Boolean = False
    ''' <summary>
    ''' T_Sumcol_Text names the column that gets the total or subtotal label. It is also the
    ''' grouping key for subtotals, and in the grid it is the text used to recognise special rows.
    ''' An empty value means no label is written and no subtotals are built.
    ''' </summary>
    Public T_Sumcol_Text As String = ""
    ''' <summary>
    ''' T_Sumcol_hjcols lists the columns to sum. Names that are Nothing, missing from T_Dt or
    ''' repeated are dropped before summing, so an empty array gives a total row with only its
    ''' label.
    ''' </summary>
    Public T_Sumcol_hjcols() As String = {}
    Public T_RowHeadersVisible As Boolean = False
    ''' <summary>
    ''' T_DGVCOL_name and T_DGVCOL_DispFlag are parallel arrays. They are paired index by index up
    ''' to the shorter one's length, and names not found in the grid are ignored.
    ''' </summary>
    Public T_DGVCOL_name() As String = Nothing
    Public T_DGVCOL_DispFlag() As Boolean = Nothing

    Public XjRow_BackColor As Color = Color.FromArgb(255, 255, 192)
    Public SumRow_BackColor As Color = Color.FromArgb(224, 224, 224)

    ' 本类加入的合计行、小计行，它们不编序号、不参与合计，排序时合计行保持在最后。
    Private SumRow As DataRow = Nothing
    ''' <summary>
    ''' Subtotal rows are tracked by reference. Whenever rows are rebuilt from item arrays, this
    ''' list is cleared and refilled with the new row objects.
    ''' </summary>
    Private XjRows As New List(Of DataRow)
    ''' <summary>
    ''' Sort_ColName and Sort_Desc hold the last programmatic sort. OC_Dt_To_Dgv clears the column
    ''' name, so the first click after a rebind always sorts ascending.
    ''' </summary>
    Private Sort_ColName As String = ""
    Private Sort_Desc As Boolean = False

#Region "读取器到数据表"
    ''' <summary>把 T_SQLreader 的所有行读入 T_Dt（T_Add_NO 时第一列为序号）。</summary>
    Public Sub OC_SQLreader_fill_DT()
        ' Rows already in T_Dt are kept and the reader's rows are appended. The old total and
        ' subtotal markers are dropped because they cannot stay valid across a reload.
        If T_Dt Is Nothing Then T_Dt = New DataTable
        SumRow = Nothing
        XjRows.Clear()
        ' The sequence column is created before the reader's columns so that it sits at ordinal 0.
        If T_Add_NO Then Add_XH_Col()
        ' With no reader, the only effect is that the sequence column exists.
        If T_SQLreader Is Nothing Then Exit Sub
        Dim n As Integer = T_SQLreader.FieldCount
        ' Idx(i) maps reader field i to a table column ordinal, because reader fields can land in
        ' pre-existing columns at other positions.
        Dim Idx(n - 1) As Integer
        For i As Integer = 0 To n - 1
            Dim nm As String = T_SQLreader.GetName(i)
            ' An unnamed field is named after its 1-based position, so an unnamed third field
            ' becomes "列3".
            If nm = "" Then nm = "列" & (i + 1).ToString
            Dim t As Type = Nothing
            ' If the field type cannot be read, the column falls back to Object, which accepts any
            ' value.
            Try
                t = T_SQLreader.GetFieldType(i)
            Catch ex As Exception
                t = Nothing
            End Try
            If t Is Nothing Then t = GetType(Object)
            If T_Dt.Columns.Contains(nm) Then
                ' 已有同名列（例如事先建好的列）则直接装入该列；序号列与读取器的同名列共用。
                Idx(i) = T_Dt.Columns(nm).Ordinal
            Else
                Idx(i) = T_Dt.Columns.Add(nm, t).Ordinal
            End If
        Next
        ' BeginLoadData suspends notifications, index upkeep and constraint checks while the rows
        ' are added in bulk. EndLoadData turns them back on.
        T_Dt.BeginLoadData()
        Dim vals(n - 1) As Object
        While T_SQLreader.Read
            Dim dr As DataRow = T_Dt.NewRow
            For i As Integer = 0 To n - 1
                Dim v As Object = T_SQLreader.GetValue(i)
                ' A Nothing value is stored as DBNull so that the assignment below has a value it
                ' can accept.
                If v Is Nothing Then v = DBNull.Value
                ' A direct store fails when a pre-existing column has a different type. The
                ' fallback converts the value, and an unconvertible value becomes DBNull, so one
                ' bad cell does not stop the load.
                Try
                    dr(Idx(i)) = v
                Catch ex As Exception
                    dr(Idx(i)) = Convert_Val(v, T_Dt.Columns(Idx(i)).DataType)
                End Try
            Next
            T_Dt.Rows.Add(dr)
        End While
        T_Dt.EndLoadData()
        ' Numbering runs after the load so that the sequence follows the final row order.
        If T_Add_NO Then OC_Dt_Add_No()
    End Sub

    ''' <summary>读取器装入数据表后直接显示到表格（不加合计行）。</summary>
    Public Sub OC_Sqlrd_To_Dgv()
        ' Nothing is added between the two steps, so no total row exists and header clicks keep
        ' the grid's own sorting.
        OC_SQLreader_fill_DT()
        OC_Dt_To_Dgv()
    End Sub

    ''' <summary>
    ''' Numeric targets go through Val, which reads only a leading number: "12abc" gives 12 and
    ''' "abc" gives 0. CInt rounds half to even, so 2.5 gives 2 and 3.5 gives 4. Any exception,
    ''' including from ChangeType, yields DBNull instead of throwing.
    ''' </summary>
    Private Shared Function Convert_Val(v As Object, t As Type) As Object
        If v Is Nothing OrElse IsDBNull(v) Then Return DBNull.Value
        Try
            If t Is GetType(String) Then Return v.ToString
            If t Is GetType(Decimal) Then Return CDec(Val(v.ToString))
            If t Is GetType(Double) Then Return CDbl(Val(v.ToString))
            If t Is GetType(Integer) Then Return CInt(Val(v.ToString))
            If t Is GetType(Long) Then Return CLng(Val(v.ToString))
            If t Is GetType(Date) Then Return CDate(v)
            If t Is GetType(Boolean) Then Return CBool(v)
            Return Convert.ChangeType(v, t)
        Catch ex As Exception
            Return DBNull.Value
        End Try
    End Function
#End Region

#Region "序号、选取列"
    ''' <summary>
    ''' The sequence column is an Integer column placed at ordinal 0, and only when no column of
    ''' that name exists. A string-typed column with that name is left as it is.
    ''' </summary>
    Private Sub Add_XH_Col()
        If T_Dt Is Nothing Then Exit Sub
        If Not T_Dt.Columns.Contains(Con_XH_ColName) Then
            T_Dt.Columns.Add(Con_XH_ColName, GetType(Integer)).SetOrdinal(0)
        End If
    End Sub

    ''' <summary>数据表加序号列（已有则只重新编号），合计行与小计行不编号。</summary>
    Public Sub OC_Dt_Add_No()
        If T_Dt Is Nothing Then Exit Sub
        Add_XH_Col()
        Dim col As DataColumn = T_Dt.Columns(Con_XH_ColName)
        ' The ReadOnly flag is lifted only while numbers are written and then restored, so the
        ' grid can show the column read-only.
        Dim ro As Boolean = col.ReadOnly
        col.ReadOnly = False
        Dim n As Integer = 0
        For Each dr As DataRow In T_Dt.Rows
            If dr.RowState = DataRowState.Deleted Then Continue For
            ' Special rows are blanked and do not advance the counter. Rows data, data, subtotal,
            ' data are numbered 1, 2, blank, 3, and deleted rows are skipped entirely.
            If Is_Special_Row(dr) Then
                dr(col) = DBNull.Value
            Else
                n += 1
                ' A string-typed sequence column gets the text of the number and an Integer column
                ' gets the number itself.
                If col.DataType Is GetType(String) Then dr(col) = n.ToString Else dr(col) = n
            End If
        Next
        col.ReadOnly = ro
    End Sub

    ''' <summary>数据表在序号列之后加“选取”列（勾选多行用）。</summary>
    Public Sub OC_Dt_Add_Select()
        ' The column is added only once and only when T_Add_Select is set. It goes right after the
        ' sequence column, or first when there is none.
        If T_Dt Is Nothing OrElse T_Add_Select = False Then Exit Sub
        If Not T_Dt.Columns.Contains(Con_Select_ColName) Then
            Dim c As DataColumn = T_Dt.Columns.Add(Con_Select_ColName, GetType(Boolean))
            c.SetOrdinal(If(T_Dt.Columns.Contains(Con_XH_ColName), 1, 0))
            For Each dr As DataRow In T_Dt.Rows
                ' Existing rows start unchecked instead of DBNull so the checkbox has a definite
                ' value.
                If dr.RowState <> DataRowState.Deleted Then dr(c) = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Special rows are identified by object identity, so a copy of the total row with the same
    ''' values is not special.
    ''' </summary>
    Private Function Is_Special_Row(dr As DataRow) As Boolean
        If dr Is Nothing Then Return False
        If dr Is SumRow OrElse XjRows.Contains(dr) Then Return True
        Return False
    End Function

    ''' <summary>表格各行重新编写序号（删除行、排序之后），合计行与小计行不编号。</summary>
    Public Sub OC_Dgv_XH_rewrite()
        ' This numbers rows in the grid's current display order, not table order. That is why it
        ' is used after grid-side sorting or deletions.
        If T_Dgv Is Nothing OrElse Not T_Dgv.Columns.Contains(Con_XH_ColName) Then Exit Sub
        Dim col As DataGridViewColumn = T_Dgv.Columns(Con_XH_ColName)
        Dim ro As Boolean = col.ReadOnly
        col.ReadOnly = False
        Dim n As Integer = 0
        For Each r As DataGridViewRow In T_Dgv.Rows
            If r.IsNewRow Then Continue For
            If Dgv_Row_Is_Special(r) Then
                ' A cell is written only when it actually holds text, which avoids needless edits
                ' to the bound row.
                If r.Cells(col.Index).Value IsNot Nothing AndAlso Not IsDBNull(r.Cells(col.Index).Value) AndAlso r.Cells(col.Index).Value.ToString <> "" Then
                    r.Cells(col.Index).Value = DBNull.Value
                End If
                Continue For
            End If
            n += 1
            r.Cells(col.Index).Value = n
        Next
        col.ReadOnly = ro
    End Sub

    ''' <summary>
    ''' The first check is by the bound DataRow's identity. When the grid shows another table, the
    ''' fallback is the label cell: the row counts as special when its sequence cell is empty and
    ''' the label is exactly "合计" or ends with "小计". A total written with a custom SumText is
    ''' recognised only by identity.
    ''' </summary>
    Private Function Dgv_Row_Is_Special(r As DataGridViewRow) As Boolean
        Dim drv As DataRowView = TryCast(r.DataBoundItem, DataRowView)
        If drv IsNot Nothing AndAlso Is_Special_Row(drv.Row) Then Return True
        ' 表格已换成别的数据表（如排序后的副本）时，按合计列的文字认出合计行与小计行。
        If T_Sumcol_Text <> "" AndAlso T_Dgv.Columns.Contains(T_Sumcol_Text) AndAlso T_Sumcol_Text <> Con_XH_ColName Then
            Dim v As Object = r.Cells(T_Sumcol_Text).Value
            Dim xh As Object = r.Cells(Con_XH_ColName).Value
            If v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso (xh Is Nothing OrElse IsDBNull(xh) OrElse xh.ToString = "") Then
                Dim s As String = v.ToString
                If s = Con_SumRow_Text OrElse s.EndsWith(Con_XjRow_Text) Then Return True
            End If
        End If
        Return False
    End Function
#End Region

#Region "合计行、小计行"
    ''' <summary>
    ''' Ex_Cols and Ex_Vals are paired up to the shorter length. A column missing from the table
    ''' skips its pair, and a DBNull cell compares as "". For example, Ex_Cols={"作废"} with
    ''' Ex_Vals={"作废"} excludes voided rows, and under Option Compare Text the match ignores case.
    ''' </summary>
    Private Function Row_Excluded(dr As DataRow, Ex_Cols() As String, Ex_Vals() As String) As Boolean
        If Ex_Cols Is Nothing OrElse Ex_Vals Is Nothing Then Return False
        For k As Integer = 0 To Math.Min(Ex_Cols.GetUpperBound(0), Ex_Vals.GetUpperBound(0))
            If Ex_Cols(k) Is Nothing OrElse Not dr.Table.Columns.Contains(Ex_Cols(k)) Then Continue For
            Dim v As Object = dr(Ex_Cols(k))
            Dim s As String = If(v Is Nothing OrElse IsDBNull(v), "", v.ToString)
            If s = If(Ex_Vals(k), "") Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' DBNull, Nothing and Boolean count as 0, and numeric types convert directly. Text has commas
    ''' and percent signs removed before parsing: "1,234.5" gives 1234.5, "12%" gives 12, and
    ''' unparseable text gives 0.
    ''' </summary>
    Private Shared Function To_Dec(v As Object) As Decimal
        If v Is Nothing OrElse IsDBNull(v) Then Return 0
        If TypeOf v Is Boolean Then Return 0
        Dim d As Decimal
        If TypeOf v Is Decimal OrElse TypeOf v Is Double OrElse TypeOf v Is Single OrElse TypeOf v Is Integer OrElse TypeOf v Is Long OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then
            Return CDec(v)
        End If
        If Decimal.TryParse(v.ToString.Replace(",", "").Replace("%", ""), d) Then Return d
        Return 0
    End Function

    ''' <summary>
    ''' Writes a total while respecting the column type. A string column gets "0.####" text, so
    ''' 12.50 becomes "12.5" and 3.14159 becomes "3.1416". An Object column gets the Decimal itself,
    ''' and other types go through Convert_Val, so an Integer column receives the total rounded half
    ''' to even.
    ''' </summary>
    Private Shared Sub Set_Num(dr As DataRow, colName As String, Val_ As Decimal)
        Dim c As DataColumn = dr.Table.Columns(colName)
        Dim ro As Boolean = c.ReadOnly
        c.ReadOnly = False
        If c.DataType Is GetType(String) Then
            dr(c) = Val_.ToString("0.####")
        ElseIf c.DataType Is GetType(Object) Then
            dr(c) = Val_
        Else
            dr(c) = Convert_Val(Val_, c.DataType)
        End If
        c.ReadOnly = ro
    End Sub

    ''' <summary>
    ''' A label is written only into String or Object columns. For any other column type, or an
    ''' empty or missing column name, nothing is written.
    ''' </summary>
    Private Shared Sub Set_Text(dr As DataRow, colName As String, s As String)
        If colName = "" OrElse Not dr.Table.Columns.Contains(colName) Then Exit Sub
        Dim c As DataColumn = dr.Table.Columns(colName)
        If c.DataType Is GetType(String) OrElse c.DataType Is GetType(Object) Then
            Dim ro As Boolean = c.ReadOnly
            c.ReadOnly = False
            dr(c) = s
            c.ReadOnly = ro
        End If
    End Sub

    ''' <summary>
    ''' 在数据表最后加合计行：T_Sumcol_hjcols 各列求和，T_Sumcol_Text 列写“合计”。
    ''' Ex_Cols/Ex_Vals：某列的值等于对应值的行（如 作废='作废'）不计入合计；小计行也不计入。
    ''' SumText：合计行的文字（空则为“合计”）；Sum_Filter：另外的行条件（DataTable.Select 语法，空则不限）。
    ''' </summary>
    Public Sub OC_DT_Add_SumRow(Optional Ex_Cols() As String = Nothing, Optional Ex_Vals() As String = Nothing, Optional SumText As String = "", Optional Sum_Filter As String = "")
        ' A total row from an earlier call is removed first so that repeated calls do not stack
        ' totals. It is removed only when it is still attached to T_Dt.
        If T_Dt Is Nothing Then Exit Sub
        If SumRow IsNot Nothing AndAlso SumRow.RowState <> DataRowState.Detached AndAlso SumRow.RowState <> DataRowState.Deleted AndAlso SumRow.Table Is T_Dt Then
            T_Dt.Rows.Remove(SumRow)
        End If
        SumRow = Nothing
        Dim Include As HashSet(Of DataRow) = Nothing
        ' Sum_Filter is run once through DataTable.Select, and only the returned rows are summed.
        ' An invalid expression throws here, before anything is added.
        If Sum_Filter <> "" Then Include = New HashSet(Of DataRow)(T_Dt.Select(Sum_Filter))
        Dim cols As New List(Of String)
        If T_Sumcol_hjcols IsNot Nothing Then
            For Each c As String In T_Sumcol_hjcols
                If c IsNot Nothing AndAlso T_Dt.Columns.Contains(c) AndAlso Not cols.Contains(c) Then cols.Add(c)
            Next
        End If
        ' When no columns qualify, this declares an empty array and the loops below do nothing.
        Dim sums(cols.Count - 1) As Decimal
        For Each dr As DataRow In T_Dt.Rows
            If dr.RowState = DataRowState.Deleted Then Continue For
            ' Subtotal rows are skipped so that amounts are not counted twice.
            If XjRows.Contains(dr) Then Continue For
            If Row_Excluded(dr, Ex_Cols, Ex_Vals) Then Continue For
            If Include IsNot Nothing AndAlso Not Include.Contains(dr) Then Continue For
            For k As Integer = 0 To cols.Count - 1
                sums(k) += To_Dec(dr(cols(k)))
            Next
        Next
        ' The new row gets defaults or DBNull in every other column, and its sequence cell stays
        ' blank when the table is renumbered.
        Dim sr As DataRow = T_Dt.NewRow
        For k As Integer = 0 To cols.Count - 1
            Set_Num(sr, cols(k), sums(k))
        Next
        Set_Text(sr, T_Sumcol_Text, If(SumText = "", Con_SumRow_Text, SumText))
        ' The total row is always appended last, and SumRow is pointed at it so that numbering,
        ' styling and sorting can find it.
        T_Dt.Rows.Add(sr)
        SumRow = sr
    End Sub

    ''' <summary>合计行的 Dec_Col 列减去 Cond_Col 列值等于 Cond_Val 的行的 Dec_Col 之和（如调价单的数量不算数量）。</summary>
    Public Sub OC_DT_SumRow_DecColVal(Cond_Col As String, Cond_Val As Object, Dec_Col As String)
        ' This does nothing unless a total row from OC_DT_Add_SumRow exists and both columns are
        ' present.
        If T_Dt Is Nothing OrElse SumRow Is Nothing Then Exit Sub
        If Not T_Dt.Columns.Contains(Cond_Col) OrElse Not T_Dt.Columns.Contains(Dec_Col) Then Exit Sub
        Dim dec As Decimal = 0
        ' The match compares text on both sides, with Nothing as "" and a DBNull cell as "". A
        ' condition value of 2 therefore matches cells holding 2 or "2".
        Dim cv As String = If(Cond_Val Is Nothing, "", Cond_Val.ToString)
        For Each dr As DataRow In T_Dt.Rows
            If dr.RowState = DataRowState.Deleted OrElse dr Is SumRow OrElse XjRows.Contains(dr) Then Continue For
            Dim v As Object = dr(Cond_Col)
            If If(IsDBNull(v), "", v.ToString) = cv Then
                ' 作废单据本来就不在合计里，不再减。
                If T_Dt.Columns.Contains("作废") AndAlso Not IsDBNull(dr("作废")) AndAlso dr("作废").ToString = "作废" Then Continue For
                dec += To_Dec(dr(Dec_Col))
            End If
        Next
        ' If the total's 数量 is 100 and two matching rows hold 10 and 5, it becomes 85. The result
        ' is written back through Set_Num, so the column type is respected.
        Set_Num(SumRow, Dec_Col, To_Dec(SumRow(Dec_Col)) - dec)
    End Sub

    ''' <summary>
    ''' 按 T_Sumcol_Text 列分组（数据已按该列排序）加小计行：相邻同值的行为一组，
    ''' After_Flag=True 小计行在组后，否则在组前。Ex_Cols/Ex_Vals 同 OC_DT_Add_SumRow。XjText 为小计行后缀文字（空则“小计”）。
    ''' 小计行其余文字列为空，可用“商品编号为空”等认出小计行。
    ''' </summary>
    Public Sub OC_DT_Add_xjRow(After_Flag As Boolean, Ex_Cols() As String, Ex_Vals() As String, XjText As String, Xj_Filter As String)
        ' A group column is required. Without T_Sumcol_Text, or when that column is missing, no
        ' subtotals are built.
        If T_Dt Is Nothing OrElse T_Sumcol_Text = "" OrElse Not T_Dt.Columns.Contains(T_Sumcol_Text) Then Exit Sub
        Dim cols As New List(Of String)
        If T_Sumcol_hjcols IsNot Nothing Then
            For Each c As String In T_Sumcol_hjcols
                If c IsNot Nothing AndAlso T_Dt.Columns.Contains(c) AndAlso Not cols.Contains(c) Then cols.Add(c)
            Next
        End If
        Dim Include As HashSet(Of DataRow) = Nothing
        If Xj_Filter <> "" Then Include = New HashSet(Of DataRow)(T_Dt.Select(Xj_Filter))
        If XjText = "" Then XjText = Con_XjRow_Text
        ' 先把数据行按原顺序分组，再重建表的行顺序。
        Dim Data As New List(Of DataRow)
        For Each dr As DataRow In T_Dt.Rows
            If dr.RowState = DataRowState.Deleted OrElse dr Is SumRow OrElse XjRows.Contains(dr) Then Continue For
            Data.Add(dr)
        Next
        ' With no data rows, the table is left untouched.
        If Data.Count = 0 Then Exit Sub
        Dim Items As New List(Of Object())
        Dim Flags As New List(Of Integer) ' 0 数据行，1 小计行
        Dim i As Integer = 0
        ' Groups are runs of equal adjacent keys. Keys A, A, B, A produce three groups: A with two
        ' rows, B with one and A with one. This is why the data must already be sorted on the
        ' group column.
        While i < Data.Count
            Dim g As String = If(IsDBNull(Data(i)(T_Sumcol_Text)), "", Data(i)(T_Sumcol_Text).ToString)
            Dim j As Integer = i
            Dim sums(cols.Count - 1) As Decimal
            ' DBNull keys compare as "", so null and empty values fall into one group.
            While j < Data.Count AndAlso If(IsDBNull(Data(j)(T_Sumcol_Text)), "", Data(j)(T_Sumcol_Text).ToString) = g
                ' Excluded or filtered-out rows still appear inside their group but do not add to
                ' its subtotal.
                If Not Row_Excluded(Data(j), Ex_Cols, Ex_Vals) AndAlso (Include Is Nothing OrElse Include.Contains(Data(j))) Then
                    For k As Integer = 0 To cols.Count - 1
                        sums(k) += To_Dec(Data(j)(cols(k)))
                    Next
                End If
                j += 1
            End While
            ' The subtotal row is never added to the table. Only its values are captured, and the
            ' row is recreated during the rebuild below.
            Dim xr As DataRow = T_Dt.NewRow
            For k As Integer = 0 To cols.Count - 1
                Set_Num(xr, cols(k), sums(k))
            Next
            ' With the default suffix, group "A" is labelled "A 小计". When the group column is not
            ' String or Object, Set_Text writes nothing and the subtotal has no label.
            Set_Text(xr, T_Sumcol_Text, g & " " & XjText)
            Dim xa() As Object = xr.ItemArray
            ' Items and Flags grow together, so Flags(k) tells whether Items(k) becomes a subtotal
            ' row.
            If Not After_Flag Then Items.Add(xa) : Flags.Add(1)
            For m As Integer = i To j - 1
                Items.Add(Data(m).ItemArray) : Flags.Add(0)
            Next
            If After_Flag Then Items.Add(xa) : Flags.Add(1)
            i = j
        End While
        Dim SumArr() As Object = Nothing
        ' The total's values are saved so that it can be re-added after the rebuild and stay in
        ' last place.
        If SumRow IsNot Nothing AndAlso SumRow.Table Is T_Dt AndAlso SumRow.RowState <> DataRowState.Deleted Then SumArr = SumRow.ItemArray
        Dim ro As New List(Of DataColumn)
        For Each c As DataColumn In T_Dt.Columns
            ' Only columns that were read-only are collected, so only they are locked again after
            ' the rebuild.
            If c.ReadOnly Then c.ReadOnly = False : ro.Add(c)
        Next
        ' All rows are removed and recreated from item arrays. The old DataRow objects no longer
        ' belong to the table, and every rebuilt row is in the Added state, so earlier Modified or
        ' Unchanged states are lost.
        T_Dt.Rows.Clear()
        XjRows.Clear()
        SumRow = Nothing
        For k As Integer = 0 To Items.Count - 1
            Dim nr As DataRow = T_Dt.Rows.Add(Items(k))
            If Flags(k) = 1 Then XjRows.Add(nr)
        Next
        ' The total row is recreated after all groups, so it stays last.
        If SumArr IsNot Nothing Then SumRow = T_Dt.Rows.Add(SumArr)
        For Each c As DataColumn In ro
            c.ReadOnly = True
        Next
        ' Renumbering is needed because the rebuilt rows arrive with the sequence values they had
        ' before subtotals were inserted.
        If T_Add_NO AndAlso T_Dt.Columns.Contains(Con_XH_ColName) Then OC_Dt_Add_No()
    End Sub
#End Region

#Region "数据表到表格"
    ''' <summary>T_Dt 绑定到 T_Dgv，并设置序号、列格式、列宽、列显示与顺序、合计行样式。</summary>
    Public Sub OC_Dt_To_Dgv()
        ' The order matters. Numbering and the checkbox column must exist before binding so that
        ' the grid generates their columns. Resetting DataSource to Nothing first makes the grid
        ' regenerate columns for the current table.
        If T_Dgv Is Nothing Then Exit Sub
        If T_Dt Is Nothing Then T_Dt = New DataTable
        If T_Add_NO Then OC_Dt_Add_No()
        If T_Add_Select Then OC_Dt_Add_Select()
        Sort_ColName = ""
        With T_Dgv
            .DataSource = Nothing
            .AutoGenerateColumns = True
            .DataSource = T_Dt
            .RowHeadersVisible = T_RowHeadersVisible
        End With
        ' The sequence column is made read-only, 45 px wide and centered. Widths set later by the
        ' format table or the saved layout can override this.
        If T_Dgv.Columns.Contains(Con_XH_ColName) Then
            T_Dgv.Columns(Con_XH_ColName).ReadOnly = True
            T_Dgv.Columns(Con_XH_ColName).Width = 45
            T_Dgv.Columns(Con_XH_ColName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End If
        If T_Dgv.Columns.Contains(Con_Select_ColName) Then T_Dgv.Columns(Con_Select_ColName).Width = 40
        ' The layers are applied in order: format-table styles and widths, then the form's
        ' visibility flags, then the saved layout. The saved layout comes last, so its visibility
        ' and width win.
        OC_Set_DGV_CellFormat()
        OC_Set_DGV_Colwidth()
        ' 窗体自己定义的列显示标记
        If T_DGVCOL_name IsNot Nothing AndAlso T_DGVCOL_DispFlag IsNot Nothing Then
            For i As Integer = 0 To Math.Min(T_DGVCOL_name.GetUpperBound(0), T_DGVCOL_DispFlag.GetUpperBound(0))
                If T_DGVCOL_name(i) <> "" AndAlso T_Dgv.Columns.Contains(T_DGVCOL_name(i)) Then
                    T_Dgv.Columns(T_DGVCOL_name(i)).Visible = T_DGVCOL_DispFlag(i)
                End If
            Next
        End If
        ' 用户在“表格设置”里保存的本表格列顺序、显示与列宽
        Apply_Saved_Layout(T_Dgv, T_table_Name)
        ' 有合计行时，点列标题由本类排序（合计行保持在最后）
        If SumRow IsNot Nothing Then
            ' Programmatic mode stops the grid from sorting on a header click, which would move
            ' the total row. Sorting then happens only through DGVColumnHeaderMouseClick.
            For Each c As DataGridViewColumn In T_Dgv.Columns
                If c.SortMode = DataGridViewColumnSortMode.Automatic Then c.SortMode = DataGridViewColumnSortMode.Programmatic
            Next
        End If
        ' Styling must follow binding because grid rows exist only once the grid is bound.
        Set_Special_Row_Style()
    End Sub

    ''' <summary>
    ''' Row styles are matched by bound-row identity. They are reapplied after every programmatic
    ''' sort because that rebuilds the rows.
    ''' </summary>
    Private Sub Set_Special_Row_Style()
        If T_Dgv Is Nothing Then Exit Sub
        For Each r As DataGridViewRow In T_Dgv.Rows
            Dim drv As DataRowView = TryCast(r.DataBoundItem, DataRowView)
            If drv Is Nothing Then Continue For
            If drv.Row Is SumRow Then
                r.DefaultCellStyle.BackColor = SumRow_BackColor
                r.DefaultCellStyle.Font = New Font(T_Dgv.Font, FontStyle.Bold)
            ElseIf XjRows.Contains(drv.Row) Then
                r.DefaultCellStyle.BackColor = XjRow_BackColor
            End If
        Next
    End Sub

    ''' <summary>按 表格格式（Read_DGV_Alig_Format_Width 读入的 ColName 数组）设置各列的对齐与格式，未定义的数值列靠右。</summary>
    Public Sub OC_Set_DGV_CellFormat()
        ' A column found in the format table gets that entry's alignment and format. A blank
        ' alignment or format leaves the grid default in place. Unlisted numeric columns are
        ' right-aligned, and unlisted Decimal, Double, Single and Date columns get the shared
        ' format only when none is set.
        If T_Dgv Is Nothing Then Exit Sub
        For Each c As DataGridViewColumn In T_Dgv.Columns
            Dim k As Integer = Find_ColName(c.Name)
            If k >= 0 Then
                Dim al As DataGridViewContentAlignment = Alig_Of(ColName_Alig(k))
                If ColName_Alig(k) <> "" Then
                    c.DefaultCellStyle.Alignment = al
                    c.HeaderCell.Style.Alignment = al
                End If
                If ColName_format(k) <> "" Then c.DefaultCellStyle.Format = ColName_format(k)
            ElseIf Is_Num_Type(c.ValueType) Then
                c.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                c.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                If c.ValueType Is GetType(Decimal) OrElse c.ValueType Is GetType(Double) OrElse c.ValueType Is GetType(Single) Then
                    If c.DefaultCellStyle.Format = "" Then c.DefaultCellStyle.Format = OC_format_Num
                End If
            ElseIf c.ValueType Is GetType(Date) Then
                If c.DefaultCellStyle.Format = "" Then c.DefaultCellStyle.Format = OC_format_DateTime
            End If
        Next
    End Sub

    ''' <summary>按 表格格式 的列宽设置各列宽度。</summary>
    Public Sub OC_Set_DGV_Colwidth()
        If T_Dgv Is Nothing Then Exit Sub
        For Each c As DataGridViewColumn In T_Dgv.Columns
            Dim k As Integer = Find_ColName(c.Name)
            If k >= 0 Then
                ' The stored width is text read with Val. Non-numeric text or a value of zero or
                ' less leaves the current width unchanged.
                Dim w As Integer = CInt(Val(ColName_width(k)))
                If w > 0 Then c.Width = w
            End If
        Next
    End Sub

    ''' <summary>
    ''' The scan stops at the smaller of ColName_num - 1 and the array's upper bound, and returns
    ''' the first matching index or -1. Under Option Compare Text the name match ignores case.
    ''' </summary>
    Public Shared Function Find_ColName(nm As String) As Integer
        For k As Integer = 0 To Math.Min(ColName_num - 1, ColName.GetUpperBound(0))
            If ColName(k) = nm Then Return k
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Only "右" and "中" are recognised; any other text, including blank, means left.
    ''' </summary>
    Public Shared Function Alig_Of(s As String) As DataGridViewContentAlignment
        Select Case s
            Case "右" : Return DataGridViewContentAlignment.MiddleRight
            Case "中" : Return DataGridViewContentAlignment.MiddleCenter
            Case Else : Return DataGridViewContentAlignment.MiddleLeft
        End Select
    End Function

    ''' <summary>
    ''' This is the reverse of Alig_Of. Vertical position is ignored, so TopRight, MiddleRight and
    ''' BottomRight all give "右".
    ''' </summary>
    Public Shared Function Alig_Text(a As DataGridViewContentAlignment) As String
        Select Case a
            Case DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.TopRight, DataGridViewContentAlignment.BottomRight : Return "右"
            Case DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.TopCenter, DataGridViewContentAlignment.BottomCenter : Return "中"
            Case Else : Return "左"
        End Select
    End Function

    Private Shared Function Is_Num_Type(t As Type) As Boolean
        Return t Is GetType(Decimal) OrElse t Is GetType(Double) OrElse t Is GetType(Single) OrElse t Is GetType(Integer) OrElse t Is GetType(Long) OrElse t Is GetType(Short) OrElse t Is GetType(Byte)
    End Function
#End Region

#Region "排序"
    ''' <summary>点列标题排序：合计行保持在最后，小计行随数据排序后去掉，排序后重编序号。</summary>
    Public Sub DGVColumnHeaderMouseClick(ColIndex As Integer)
        ' This acts only when the grid is bound directly to a DataTable and the clicked column is
        ' bound to one of its columns.
        If T_Dgv Is Nothing OrElse ColIndex < 0 OrElse ColIndex >= T_Dgv.Columns.Count Then Exit Sub
        Dim Col As DataGridViewColumn = T_Dgv.Columns(ColIndex)
        If Col.SortMode = DataGridViewColumnSortMode.NotSortable Then Exit Sub
        Dim Dt As DataTable = TryCast(T_Dgv.DataSource, DataTable)
        If Dt Is Nothing OrElse Col.DataPropertyName = "" OrElse Not Dt.Columns.Contains(Col.DataPropertyName) Then Exit Sub
        ' A column still in Automatic mode means there was no total row when the grid was bound.
        ' The grid sorts it itself, and only the numbering has to follow.
        If Col.SortMode = DataGridViewColumnSortMode.Automatic Then
            ' 没有合计行的表格由表格自己排序，这里只重编序号
            OC_Dgv_XH_rewrite()
            Exit Sub
        End If
        ' Clicking the same column again flips the direction. A different column always starts
        ' ascending.
        If Sort_ColName = Col.DataPropertyName Then Sort_Desc = Not Sort_Desc Else Sort_Desc = False
        Sort_ColName = Col.DataPropertyName
        Dim Data As New List(Of DataRow)
        Dim Tail As New List(Of DataRow)
        ' Rows are split into data rows and the total row. Tail can hold at most the one total
        ' row, and subtotal rows are simply not carried over.
        For Each dr As DataRow In Dt.Rows
            If dr.RowState = DataRowState.Deleted Then Continue For
            If dr Is SumRow Then
                Tail.Add(dr)
            ElseIf XjRows.Contains(dr) Then
                ' 排序后小计失去意义，去掉
            Else
                Data.Add(dr)
            End If
        Next
        Dim cn As String = Sort_ColName
        Dim ci As Integer = Dt.Columns(cn).Ordinal
        Dim arrs As New List(Of Object())
        For Each dr As DataRow In Data
            arrs.Add(dr.ItemArray)
        Next
        ' OrderBy is a stable sort, so equal keys keep their prior order. Descending order is the
        ' reversed list, so nulls end up last and ties come out in reverse.
        Dim Sorted = arrs.OrderBy(Function(a) a(ci), New Obj_Comparer).ToList
        If Sort_Desc Then Sorted.Reverse()
        Dim TailArr As New List(Of Object())
        For Each dr As DataRow In Tail
            TailArr.Add(dr.ItemArray)
        Next
        Dim ro As New List(Of DataColumn)
        For Each c As DataColumn In Dt.Columns
            If c.ReadOnly Then c.ReadOnly = False : ro.Add(c)
        Next
        Dt.BeginLoadData()
        ' The table is rebuilt from the sorted item arrays, as in OC_DT_Add_xjRow. New row objects
        ' are created and all of them are in the Added state.
        Dt.Rows.Clear()
        XjRows.Clear()
        SumRow = Nothing
        For Each a In Sorted
            Dt.Rows.Add(a)
        Next
        For Each a In TailArr
            SumRow = Dt.Rows.Add(a)
        Next
        Dt.EndLoadData()
        For Each c As DataColumn In ro
            c.ReadOnly = True
        Next
        ' When the grid shows T_Dt, the numbers are written into the table. Otherwise they are
        ' written through the grid cells.
        If Dt Is T_Dt AndAlso T_Add_NO Then OC_Dt_Add_No() Else OC_Dgv_XH_rewrite()
        For Each c As DataGridViewColumn In T_Dgv.Columns
            ' In Programmatic mode the grid does not draw sort arrows, so every arrow is cleared
            ' and only the clicked column's arrow is set.
            c.HeaderCell.SortGlyphDirection = SortOrder.None
        Next
        Col.HeaderCell.SortGlyphDirection = If(Sort_Desc, SortOrder.Descending, SortOrder.Ascending)
        Set_Special_Row_Style()
    End Sub

    ''' <summary>
    ''' Nulls and DBNull sort first. Two values of the same IComparable type use their natural
    ''' order, so Integer 10 sorts after 9. Mixed types compare as case-insensitive text in the
    ''' current culture, so "10" sorts before "9".
    ''' </summary>
    Private Class Obj_Comparer
        Implements IComparer(Of Object)
        Public Function Compare(x As Object, y As Object) As Integer Implements IComparer(Of Object).Compare
            Dim xn As Boolean = x Is Nothing OrElse IsDBNull(x)
            Dim yn As Boolean = y Is Nothing OrElse IsDBNull(y)
            If xn AndAlso yn Then Return 0
            If xn Then Return -1
            If yn Then Return 1
            If TypeOf x Is IComparable AndAlso x.GetType Is y.GetType Then Return CType(x, IComparable).CompareTo(y)
            Return String.Compare(x.ToString, y.ToString, StringComparison.CurrentCultureIgnoreCase)
        End Function
    End Class

    ''' <summary>关闭列标题排序：ColIndex=-1 关闭所有列，否则关闭该列。</summary>
    Public Sub OC_Close_DGV_Sort(ColIndex As Integer)
        ' -1 turns off sorting on all columns; any other index affects only the matching column.
        ' NotSortable columns are also ignored by DGVColumnHeaderMouseClick.
        If T_Dgv Is Nothing Then Exit Sub
        For Each c As DataGridViewColumn In T_Dgv.Columns
            If ColIndex = -1 OrElse c.Index = ColIndex Then c.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
    End Sub
#End Region

#Region "颜色"
    ''' <summary>行中该列的数值为负数（退货、盘亏等）时整行红字，否则黑字。</summary>
    Public Sub DgvRow_Row_Set_Color(Row As DataGridViewRow, ColName_ As String)
        ' The value is read through To_Dec, so text such as "-5" or "-1,200" counts as negative.
        ' Blank or non-numeric cells count as 0 and the row turns black.
        If Row Is Nothing OrElse Row.DataGridView Is Nothing OrElse Not Row.DataGridView.Columns.Contains(ColName_) Then Exit Sub
        If To_Dec(Row.Cells(ColName_).Value) < 0 Then
            Row.DefaultCellStyle.ForeColor = Color.Red
        Else
            Row.DefaultCellStyle.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>该列值为“作废”的单据行显示为红色删除线。</summary>
    Public Sub Set_Dgv_djzt_ZFDJ_Color(ColName_ As String)
        ' A row matches when its cell equals the status constant or the literal "作废", and the row
        ' is also struck out.
        Set_Col_Val_Color(ColName_, Mdl_全局变量.YwDj_Zt.ZFDJ, "作废", Color.Red, True)
    End Sub

    ''' <summary>该列值为“退货”的单据行显示为蓝色。</summary>
    Public Sub Set_Dgv_djzt_ThDJ_Color(ColName_ As String)
        Set_Col_Val_Color(ColName_, "退货", "退货", Color.Blue, False)
    End Sub

    ''' <summary>
    ''' V1 as Nothing is treated as "", and empty cells never match. Rows that do not match are left
    ''' as they are, not reset to black, so earlier colors remain.
    ''' </summary>
    Private Sub Set_Col_Val_Color(ColName_ As String, V1 As String, V2 As String, c As Color, StrikeOut As Boolean)
        If T_Dgv Is Nothing OrElse Not T_Dgv.Columns.Contains(ColName_) Then Exit Sub
        For Each r As DataGridViewRow In T_Dgv.Rows
            If r.IsNewRow Then Continue For
            Dim v As Object = r.Cells(ColName_).Value
            If v Is Nothing OrElse IsDBNull(v) Then Continue For
            Dim s As String = v.ToString
            If s <> "" AndAlso (s = If(V1, "") OrElse s = V2) Then
                r.DefaultCellStyle.ForeColor = c
                ' The strike-out font is built from the grid's font, which replaces any bold font
                ' set earlier for that row.
                If StrikeOut Then r.DefaultCellStyle.Font = New Font(T_Dgv.Font, FontStyle.Strikeout)
            End If
        Next
    End Sub

    ''' <summary>可编辑的列（表格可编辑且列非只读）用浅黄底色。</summary>
    Public Sub Dgv_Set_Allow_Edit_Col_BackColor(Dgv As DataGridView)
        ' An editable column needs both the grid and the column to be writable. Other columns get
        ' Color.Empty, which drops back to the inherited background.
        If Dgv Is Nothing Then Exit Sub
        For Each c As DataGridViewColumn In Dgv.Columns
            If Dgv.ReadOnly = False AndAlso c.ReadOnly = False Then
                c.DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 225)
            Else
                c.DefaultCellStyle.BackColor = Color.Empty
            End If
        Next
    End Sub
#End Region

#Region "每个表格保存的列顺序、显示与列宽（fzsys 的 表格列设置 表）"
    ''' <summary>
    ''' One saved column entry: 顺序 is its display position, and 列宽 of 0 means the width is left
    ''' unchanged.
    ''' </summary>
    Public Structure Struct_Col_Layout
        Dim ColName As String
        Dim Order As Integer
        Dim Disp As Boolean
        Dim Width As Integer
    End Structure

    Public Const Con_Layout_Table As String = "表格列设置"
    ''' <summary>
    ''' Layouts are cached per layout name, ignoring case. The cached list is returned as is, so
    ''' callers share one instance.
    ''' </summary>
    Private Shared Layout_Cache As New Dictionary(Of String, List(Of Struct_Col_Layout))(StringComparer.OrdinalIgnoreCase)
    Private Shared Layout_Table_Checked As Boolean = False
    ' 设置库换了（如改了数据库路径）时，表的检查与缓存作废
    Private Shared Layout_Db As String = Nothing

    ''' <summary>
    ''' An explicit name wins. Otherwise the key is "FormName.GridName". A grid not on a form gets
    ''' "", which makes Read_Layout return an empty list.
    ''' </summary>
    Public Shared Function Dgv_Layout_Name(Dgv As DataGridView, Tab_Name As String) As String
        If Tab_Name <> "" Then Return Tab_Name
        If Dgv Is Nothing Then Return ""
        Dim f As Form = Dgv.FindForm
        If f Is Nothing Then Return ""
        Return f.Name & "." & Dgv.Name
    End Function

    ''' <summary>
    ''' A change of Sys_Mdb_PathFilename resets the check and empties the cache. The table is probed
    ''' with a count query and created when the probe fails. Success is remembered, and a failure is
    ''' retried on the next call.
    ''' </summary>
    Private Shared Function Layout_Table_Ready() As Boolean
        If Layout_Db <> Sys_Mdb_PathFilename Then
            Layout_Db = Sys_Mdb_PathFilename
            Layout_Table_Checked = False
            Layout_Cache.Clear()
        End If
        If Layout_Table_Checked Then Return True
        Try
            CNsys.GetOneData("select count(*) from [" & Con_Layout_Table & "]")
            Layout_Table_Checked = True
        Catch ex As Exception
            Try
                ' 显示 is stored as 1 or 0, and both text columns are limited to 255 characters.
                CNsys.RunSql("create table [" & Con_Layout_Table & "] ([表格名称] text(255), [列名称] text(255), [顺序] int, [显示] int, [列宽] int)")
                Layout_Table_Checked = True
            Catch ex2 As Exception
                Layout_Table_Checked = False
            End Try
        End Try
        Return Layout_Table_Checked
    End Function

    ''' <summary>
    ''' A cached list is returned without touching the database. A DBNull 显示 means shown and a
    ''' DBNull 列宽 means 0. Rows with a blank column name are dropped. A read error is swallowed and
    ''' nothing is cached, so the next call tries again.
    ''' </summary>
    Public Shared Function Read_Layout(Tab_Name As String) As List(Of Struct_Col_Layout)
        Dim L As New List(Of Struct_Col_Layout)
        If Tab_Name = "" Then Return L
        If Not Layout_Table_Ready() Then Return L
        If Layout_Cache.ContainsKey(Tab_Name) Then Return Layout_Cache(Tab_Name)
        Dim rd As OleDbDataReader = Nothing
        Try
            ' Single quotes in the name are doubled so that it stays inside the SQL string
            ' literal.
            CNsys.RunSql("select [列名称],[顺序],[显示],[列宽] from [" & Con_Layout_Table & "] where [表格名称]='" & Replace(Tab_Name, "'", "''") & "' order by [顺序]", rd)
            While rd.Read
                Dim s As New Struct_Col_Layout
                s.ColName = If(IsDBNull(rd(0)), "", rd(0).ToString)
                s.Order = If(IsDBNull(rd(1)), 0, CInt(rd(1)))
                s.Disp = If(IsDBNull(rd(2)), True, CInt(rd(2)) <> 0)
                s.Width = If(IsDBNull(rd(3)), 0, CInt(rd(3)))
                If s.ColName <> "" Then L.Add(s)
            End While
            Layout_Cache(Tab_Name) = L
        Catch ex As Exception
        Finally
            If rd IsNot Nothing Then rd.Close()
        End Try
        Return L
    End Function

    ''' <summary>
    ''' Columns are saved in display order, with 顺序 set to each column's position. Columns shown as
    ''' C, A, B are stored as 0, 1, 2 in that order. Delete and insert run in one transaction, so a
    ''' failure leaves the old rows in place.
    ''' </summary>
    Public Shared Function Save_Layout(Tab_Name As String, Dgv As DataGridView) As Boolean
        If Tab_Name = "" OrElse Dgv Is Nothing Then Return False
        If Not Layout_Table_Ready() Then Return False
        Dim Cols As New List(Of DataGridViewColumn)
        For Each c As DataGridViewColumn In Dgv.Columns
            Cols.Add(c)
        Next
        Cols.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))
        Try
            CNsys.BeginTransaction()
            CNsys.RunSql("delete from [" & Con_Layout_Table & "] where [表格名称]='" & Replace(Tab_Name, "'", "''") & "'")
            For i As Integer = 0 To Cols.Count - 1
                CNsys.RunSql("insert into [" & Con_Layout_Table & "] ([表格名称],[列名称],[顺序],[显示],[列宽]) values ('" & Replace(Tab_Name, "'", "''") & "','" & Replace(Cols(i).Name, "'", "''") & "'," & i & "," & If(Cols(i).Visible, 1, 0) & "," & Cols(i).Width & ")")
            Next
            CNsys.Commit()
        Catch ex As Exception
            CNsys.Rollback()
            MessageBox.Show("保存表格设置出错！" & vbCrLf & ex.Message, "提示")
            Return False
        End Try
        ' The cache entry is dropped only on success, so the next Read_Layout reloads the saved
        ' rows.
        Layout_Cache.Remove(Tab_Name)
        Return True
    End Function

    ''' <summary>
    ''' Removes every saved row for the name without a transaction. The next Read_Layout returns an
    ''' empty list, so the grid keeps its default layout.
    ''' </summary>
    Public Shared Function Del_Layout(Tab_Name As String) As Boolean
        If Tab_Name = "" Then Return False
        If Not Layout_Table_Ready() Then Return False
        Try
            CNsys.RunSql("delete from [" & Con_Layout_Table & "] where [表格名称]='" & Replace(Tab_Name, "'", "''") & "'")
        Catch ex As Exception
            MessageBox.Show("删除表格设置出错！" & vbCrLf & ex.Message, "提示")
            Return False
        End Try
        Layout_Cache.Remove(Tab_Name)
        Return True
    End Function

    ''' <summary>
    ''' Saved columns missing from the grid are ignored, and a duplicate entry counts only once. For
    ''' example, saved [C, A] on a grid showing A, B, C, D gives C, A, B, D.
    ''' </summary>
    Public Shared Sub Apply_Saved_Layout(Dgv As DataGridView, Tab_Name As String)
        If Dgv Is Nothing Then Exit Sub
        Tab_Name = Dgv_Layout_Name(Dgv, Tab_Name)
        Dim L As List(Of Struct_Col_Layout) = Read_Layout(Tab_Name)
        If L.Count = 0 Then Exit Sub
        ' 保存过的列依次排在前面，其余的列保持原来的相对顺序排在后面。
        Dim Order As New List(Of DataGridViewColumn)
        For Each s In L
            If Dgv.Columns.Contains(s.ColName) Then
                Dim c As DataGridViewColumn = Dgv.Columns(s.ColName)
                If Not Order.Contains(c) Then
                    Order.Add(c)
                    c.Visible = s.Disp
                    If s.Width > 0 Then c.Width = s.Width
                End If
            End If
        Next
        Dim Rest As New List(Of DataGridViewColumn)
        For Each c As DataGridViewColumn In Dgv.Columns
            If Not Order.Contains(c) Then Rest.Add(c)
        Next
        Rest.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))
        Order.AddRange(Rest)
        Set_Display_Order(Order)
    End Sub

    ''' <summary>
    ''' 各列按 Order 的顺序显示（Order 含表格的所有列）。.NET 设一列的 DisplayIndex 时其余的列随之挪动，依次设成 0、1、2…
    ''' 即得此顺序；Mono 的 DataGridView 只按 DisplayIndex 给各列重新编号，与别的列同号时谁在前不由新设的这列决定，依次设成
    ''' 0、1、2… 常常还是原来的顺序。Mono 收下比列数大的 DisplayIndex 并把这列排到最后，所以在 Mono 下依次把每列排到最后。
    ''' </summary>
    Public Shared Sub Set_Display_Order(Order As List(Of DataGridViewColumn))
        ' The presence of the type Mono.Runtime is the standard way to detect the Mono runtime.
        Dim On_Mono As Boolean = System.Type.GetType("Mono.Runtime") IsNot Nothing
        For i As Integer = 0 To Order.Count - 1
            If On_Mono Then
                Order(i).DisplayIndex = Order.Count
            Else
                Order(i).DisplayIndex = i
            End If
        Next
    End Sub
#End Region
End Class
