' Shows an item's quantities in a grid whose first column names each color, whose middle columns
' are sizes, with a last "小计" column of row totals and a last "小计" row of column totals; in "行"
' mode it shows a flat color/size/stock list instead. Disp_Data stores its arguments in fields,
' then either calls Disp_row or runs Get_Cm_Ys, Get_Kc_Ys_Cm, Write_Dt and Disp_Dgv in that order,
' each reading the fields, SP records and DT left by the step before. Clicks toggle cells in
' multi-select mode, validation keeps the totals in step with edits, and Get_Have_SL_YsCm reads
' the non-zero cells back out. Option Compare Text makes every string "=" here, including color
' and size matching, case-insensitive.
Option Compare Text

Imports System.Windows.Forms
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

Public Class ClassmeYsCm
    Inherits DataGridView

    ''' <summary>
    ''' Holds the stock records in Spbh_Ys_Cm_Kcsl once Get_All_Spbh_Ys_Cm_Kcsl_From_Spbh has run;
    ''' Write_Dt and Disp_row read them from here.
    ''' </summary>
    Dim SP As New Class_SP
    Dim DT As DataTable
    Dim SumRow_BackColor As Color = Color.LightGray
    Dim YsCol_BackColor As Color = Color.WhiteSmoke
    Dim Disp_mode As String
    Dim spbh As String
    Dim ck As String
    Dim YSCM_Select_Mode As String
    Dim Disp_Kcsl_Flag As Boolean
    Dim Only_Disp_Have_Kcsl_Flag As Boolean
    Dim Allow_Edit_SL As Boolean
    Dim Disp_Total_Flag As Boolean
    Dim Disp_Cmarr() As String = Nothing
    Dim Disp_Ysarr() As String = Nothing
    ''' <summary>
    ''' Working size and color lists: they start as the caller's arrays and Get_Kc_Ys_Cm appends
    ''' stock values to them; ReDim Preserve assigns a new array, so the caller's arrays keep their
    ''' length.
    ''' </summary>
    Dim Dicm() As String = Nothing
    Dim Diys() As String = Nothing
    Dim Select_Cell_BackColor As Color = Color.RoyalBlue

    Public Sub New()
        Me.AllowUserToAddRows = False
        Me.AllowUserToDeleteRows = False
        ' Editing starts as soon as a cell gets focus, so CellValidating runs on every cell the
        ' user leaves.
        Me.EditMode = DataGridViewEditMode.EditOnEnter
    End Sub

    '调用处理函数
    Public Sub Disp_Data(ByVal _Disp_mode As String, ByVal _YSCM_Select_Mode As String, ByVal _spbh As String, _
                         ByVal _ck As String, ByVal _Disp_Kcsl_Flag As Boolean, ByVal _Only_Disp_Have_Kcsl_Flag As Boolean, _
                         ByVal _Allow_Edit_SL As Boolean, ByVal _Disp_Total_Flag As Boolean, ByVal cmarr() As String, ByVal ysarr() As String)
        ' The old table is unbound before fields change, so the grid never shows columns from the
        ' previous layout.
        Me.DataSource = Nothing
        Me.AlternatingRowsDefaultCellStyle.BackColor = OC_DGV_Row13BackColor

        Disp_mode = _Disp_mode
        YSCM_Select_Mode = _YSCM_Select_Mode
        spbh = _spbh
        ck = _ck
        Disp_Kcsl_Flag = _Disp_Kcsl_Flag
        Allow_Edit_SL = _Allow_Edit_SL
        Only_Disp_Have_Kcsl_Flag = _Only_Disp_Have_Kcsl_Flag
        Disp_Total_Flag = _Disp_Total_Flag

        Disp_Cmarr = cmarr
        Disp_Ysarr = ysarr

        ' Flat-list mode builds its own table and skips the color-by-size steps.
        If Disp_mode = "行" Then
            Disp_row()
            Exit Sub
        End If

        '获得Cm,Ys的并集
        Get_Cm_Ys()

        '获得颜色尺码库存表
        Get_Kc_Ys_Cm()

        '把信息写入到DataTable中
        Write_Dt()

        '显示颜色尺码表
        Disp_Dgv()

    End Sub

    '获得Cm,Ys的并集
    Private Sub Get_Cm_Ys()

        Dicm = Disp_Cmarr
        Diys = Disp_Ysarr

    End Sub

    '获得颜色尺码库存表
    Private Sub Get_Kc_Ys_Cm()

        ' Without stock display or an item code, the lists stay as the caller gave them.
        If Disp_Kcsl_Flag = False Or spbh = "" Then Exit Sub

        SP.Get_All_Spbh_Ys_Cm_Kcsl_From_Spbh(spbh, ck, False)

        If IsNothing(SP.Spbh_Ys_Cm_Kcsl) = True Then Exit Sub
        Dim Dicm_Temp() As String = Nothing
        Dim icm As Integer = -1
        Dim Dicm_Exsit_Flag As Boolean


        Dim Diys_Temp() As String = Nothing
        Dim iys As Integer = -1
        Dim Diys_Exsit_Flag As Boolean

        '把SP表中的YS、Cm复制到Temp中，然后去重复。
        '该函数用于去掉商品编号下的重复颜色、尺码信息
        For i As Integer = 0 To SP.Spbh_Ys_Cm_Kcsl.GetUpperBound(0)
            ' Keeps each color once, in the order it first appears in the records.
            If Check_arr_samp_strval(Diys_Temp, SP.Spbh_Ys_Cm_Kcsl(i).Ys) = False Then
                iys = iys + 1
                ReDim Preserve Diys_Temp(iys)
                Diys_Temp(iys) = SP.Spbh_Ys_Cm_Kcsl(i).Ys
            End If
        Next

        For i As Integer = 0 To SP.Spbh_Ys_Cm_Kcsl.GetUpperBound(0)
            If Check_arr_samp_strval(Dicm_Temp, SP.Spbh_Ys_Cm_Kcsl(i).Cm) = False Then
                icm = icm + 1
                ReDim Preserve Dicm_Temp(icm)
                Dicm_Temp(icm) = SP.Spbh_Ys_Cm_Kcsl(i).Cm
            End If
        Next

        '测试Diys_Temp中的颜色是否已经存在于Diys的颜色数组中。
        '如果不存在则加入该颜色到Diys数组中。
        If IsNothing(Diys_Temp) = False Then
            ' An empty array gives GetUpperBound -1, so the inner loop is skipped and every stock
            ' color is appended; with caller colors {A} and stock colors {A, B}, Diys becomes {A,
            ' B}.
            If IsNothing(Diys) Then Diys = New String() {}
            For i As Integer = 0 To Diys_Temp.GetUpperBound(0)
                Diys_Exsit_Flag = False
                For j As Integer = 0 To Diys.GetUpperBound(0)
                    If Diys_Temp(i) = Diys(j) Then
                        Diys_Exsit_Flag = True
                        Exit For
                    End If
                Next
                If Not Diys_Exsit_Flag Then
                    ReDim Preserve Diys(Diys.GetUpperBound(0) + 1)
                    Diys(Diys.GetUpperBound(0)) = Diys_Temp(i)
                End If
            Next
        End If

        '测试Dicm_Temp中的尺码是否已经存在于Dicm的尺码数组中。
        '如果不存在则加入该尺码到Dicm数组中。
        If IsNothing(Dicm_Temp) = False Then
            If IsNothing(Dicm) Then Dicm = New String() {}
            For i As Integer = 0 To Dicm_Temp.GetUpperBound(0)
                Dicm_Exsit_Flag = False
                For j As Integer = 0 To Dicm.GetUpperBound(0)
                    If Dicm_Temp(i) = Dicm(j) Then
                        Dicm_Exsit_Flag = True
                        Exit For
                    End If
                Next
                If Not Dicm_Exsit_Flag Then
                    ReDim Preserve Dicm(Dicm.GetUpperBound(0) + 1)
                    Dicm(Dicm.GetUpperBound(0)) = Dicm_Temp(i)
                End If
            Next
        End If
    End Sub

    '把信息写入到DataTable中
    Private Sub Write_Dt()
        '建立DataTable
        Dim dr As DataRow
        Dim Del_flag As Boolean = False

        DT = New DataTable
        ' Size values become column names, so the size list must hold no repeats;
        ' DataTable.Columns.Add throws on a duplicate name.
        DT.Columns.Add("颜色\尺码", GetType(String))

        If IsNothing(Dicm) = False Then
            For i As Integer = 0 To Dicm.GetUpperBound(0)
                DT.Columns.Add(Dicm(i), GetType(String))
            Next
        End If

        If IsNothing(Diys) = False Then
            For i As Integer = 0 To Diys.GetUpperBound(0)
                dr = DT.NewRow
                dr("颜色\尺码") = Diys(i)
                DT.Rows.Add(dr)
            Next
        End If

        '更新库存量
        Dim Ck_Kcgl_flag As Boolean = OC_Check_Ygqx("查看商品库存", False, "")

        ' Stock is filled in only when display is requested, records exist and the user passes the
        ' "查看商品库存" check; each record lands in the cell whose row label matches its color and
        ' whose column name matches its size.
        If Disp_Kcsl_Flag = True And IsNothing(SP.Spbh_Ys_Cm_Kcsl) = False And Ck_Kcgl_flag = True Then
            For i As Integer = 0 To SP.Spbh_Ys_Cm_Kcsl.GetUpperBound(0)
                For j As Integer = 0 To DT.Rows.Count - 1
                    For k As Integer = 0 To DT.Columns.Count - 1
                        If DT.Rows(j)("颜色\尺码") = SP.Spbh_Ys_Cm_Kcsl(i).Ys And DT.Columns(k).ColumnName = SP.Spbh_Ys_Cm_Kcsl(i).Cm Then
                            DT.Rows(j)(k) = SP.Spbh_Ys_Cm_Kcsl(i).Kcsl
                        End If
                    Next
                Next
            Next
        End If

        '删除0库存的行
        If Only_Disp_Have_Kcsl_Flag Then
            ' Rows are walked from the bottom, because Delete on a newly added row removes it at
            ' once and would shift the rows not yet visited.
            For i As Integer = DT.Rows.Count - 1 To 0 Step -1
                Del_flag = False
                For j As Integer = 1 To DT.Columns.Count - 1
                    ' Del_flag set here means the row has some stock and is kept; column 0 is
                    ' skipped as it holds the label.
                    If OC_DbFiledVal_Ret_DecimalVal(DT.Rows(i)(j)) <> 0 Then
                        Del_flag = True
                        Exit For
                    End If
                Next
                If Del_flag = False Then DT.Rows(i).Delete()
            Next

            '删除0库存的列
            For i As Integer = DT.Columns.Count - 1 To 1 Step -1
                Del_flag = False
                For j As Integer = 0 To DT.Rows.Count - 1
                    If OC_DbFiledVal_Ret_DecimalVal(DT.Rows(j)(i)) <> 0 Then
                        Del_flag = True
                        Exit For
                    End If
                Next
                If Del_flag = False Then DT.Columns.RemoveAt(i)
            Next
        End If

        ' The total row is added after the filtering, so it cannot be deleted as empty.
        dr = DT.NewRow
        dr("颜色\尺码") = "小计"
        DT.Rows.Add(dr)

        Dim SumV As Decimal
        ' Added last, the total column is always Columns.Count-1; the loops below stop at Count-2
        ' to skip it and the total row. A row holding 2, empty, 3 gets 5.
        DT.Columns.Add("小计", GetType(String))
        '写入小计列
        For i As Integer = 0 To DT.Rows.Count - 2
            SumV = 0
            For k As Integer = 1 To DT.Columns.Count - 2
                SumV = SumV + OC_DbFiledVal_Ret_DecimalVal(DT.Rows(i)(k))
            Next
            DT.Rows(i)("小计") = SumV
        Next
        ' This pass runs up to the total column too, so the bottom-right cell is the grand total
        ' of the row totals.
        For k As Integer = 1 To DT.Columns.Count - 1
            SumV = 0
            For i As Integer = 0 To DT.Rows.Count - 2 '横向小计
                SumV = SumV + OC_DbFiledVal_Ret_DecimalVal(DT.Rows(i)(k))
            Next
            DT.Rows(DT.Rows.Count - 1)(k) = SumV
        Next

        '把0改为null
        For i As Integer = 0 To DT.Rows.Count - 1
            For k As Integer = 1 To DT.Columns.Count - 1
                If OC_DbFiledVal_Ret_DecimalVal(DT.Rows(i)(k)) = 0 Then
                    DT.Rows(i)(k) = DBNull.Value
                End If
            Next
        Next
    End Sub

    Private Sub Disp_Dgv()

        ' Binding creates grid columns in table order, so grid indexes match DT, and the last row
        ' and column are always the totals Write_Dt added.
        Me.DataSource = DT

        Me.CurrentCell = Nothing

        If Me.Columns.Count > 0 Then Me.Columns(0).Frozen = True
        For i As Integer = 0 To Me.Columns.Count - 1
            Me.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        Me.Rows(Me.Rows.Count - 1).DefaultCellStyle.BackColor = SumRow_BackColor
        Me.Columns(Me.Columns.Count - 1).DefaultCellStyle.BackColor = SumRow_BackColor
        Me.Columns(0).DefaultCellStyle.BackColor = YsCol_BackColor

        ' Totals are only hidden, not removed, so the index-based total updates in CellValidating
        ' still work.
        If Disp_Total_Flag = False Then
            Me.Rows(Me.Rows.Count - 1).Visible = False
            Me.Columns(Me.Columns.Count - 1).Visible = False
        End If

        If Allow_Edit_SL Then
            Me.ReadOnly = False
        Else
            Me.ReadOnly = True
        End If

        ' The totals and the color labels stay read-only even when quantities may be edited.
        Me.Rows(Me.Rows.Count - 1).ReadOnly = True
        Me.Columns(Me.Columns.Count - 1).ReadOnly = True
        Me.Columns(0).ReadOnly = True

        For i As Integer = 1 To Me.Columns.Count - 1
            Me.Columns(i).DefaultCellStyle.Format = OC_format_Num
            Me.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

    End Sub

    Private Sub ClassmeYsCm_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Me.CellClick
        ' Header clicks arrive with RowIndex -1; Set_Select_State ignores them.
        Set_Select_State(e.RowIndex, e.ColumnIndex)
    End Sub

    Private Sub Set_Select_State(ByVal R As Integer, ByVal C As Integer)
        ' Multi-select works only on a read-only grid: clicking a size cell turns any non-zero
        ' value into empty and an empty or zero cell into 1, while the label column, total column,
        ' header and total row are skipped.
        If YSCM_Select_Mode = "多选" And Me.Allow_Edit_SL = False Then
            If C <= 0 Or C = Me.Columns.Count - 1 Then Exit Sub
            If R < 0 Or R = Me.Rows.Count - 1 Then Exit Sub

            If OC_DbFiledVal_Ret_DecimalVal(Me.Rows(R).Cells(C).Value) <> 0 Then
                Me.Rows(R).Cells(C).Value = DBNull.Value
            Else
                Me.Rows(R).Cells(C).Value = 1
            End If
        End If

    End Sub

    Private Sub me_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles Me.CellValidating
        ' A read-only grid takes no edits, so the checks and total updates below are skipped.
        If Me.ReadOnly = True Then Exit Sub
        Dim SL_V As Decimal = 0
        Dim Old_SL_V As Decimal = 0

        Dim Row_ As Integer = e.RowIndex
        Dim Col_Name As String = Me.Columns(e.ColumnIndex).Name.ToString

        ' Label columns of both layouts and the total column are never edited here.
        If Col_Name = "颜色\尺码" Or Col_Name = "颜色" Or Col_Name = "小计" Then Exit Sub

        Try
            ' The total row only receives computed values.
            If e.RowIndex = Me.Rows.Count - 1 Then Exit Sub

            '取得输入的数值
            If IsDBNull(e.FormattedValue.ToString) = False AndAlso e.FormattedValue.ToString <> "" Then
                ' Non-numeric text cancels the edit and keeps focus in the cell; empty text counts
                ' as 0.
                If IsNumeric(e.FormattedValue.ToString) = False Then
                    e.Cancel = True
                    MsgBox("要求录入数字！", MsgBoxStyle.Information)
                    Exit Sub
                End If
                SL_V = OC_DbFiledVal_Ret_DecimalVal(e.FormattedValue.ToString)
            Else
                SL_V = 0
            End If

            ' The old value is read before the new one is written, so the difference can be
            ' applied to the totals.
            If IsNumeric(Me.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) = True Then
                Old_SL_V = OC_DbFiledVal_Ret_DecimalVal(Me.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
            End If

            ' Values above OC_Max_Val are refused and the cell keeps its old value.
            If SL_V > OC_Max_Val Then
                MsgBox("您录入的数值过大，请检查！")
                e.Cancel = True
                Exit Sub
            End If

            ' Zero is stored as DBNull to match Write_Dt. The three totals below are then shifted
            ' by new minus old: changing 3 to 5 adds 2 to the row total, the column total and the
            ' grand total.
            If SL_V = 0 Then
                Me.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = DBNull.Value
            Else
                Me.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = SL_V
            End If

            '写入小计列
            Me.Rows(e.RowIndex).Cells("小计").Value = OC_DbFiledVal_Ret_DecimalVal(Me.Rows(e.RowIndex).Cells("小计").Value) + SL_V - Old_SL_V
            '写入小计行-行小计列
            Me.Rows(Me.Rows.Count - 1).Cells(e.ColumnIndex).Value = OC_DbFiledVal_Ret_DecimalVal(Me.Rows(Me.Rows.Count - 1).Cells(e.ColumnIndex).Value) + SL_V - Old_SL_V
            '写入小计行-列小计列
            Me.Rows(Me.Rows.Count - 1).Cells(Me.Columns.Count - 1).Value = OC_DbFiledVal_Ret_DecimalVal(Me.Rows(Me.Rows.Count - 1).Cells(Me.Columns.Count - 1).Value) + SL_V - Old_SL_V

        Catch ex As Exception
            ' Any failure in the update is treated as bad input and cancels the edit.
            e.Cancel = True
            MsgBox("要求录入数字！", MsgBoxStyle.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the "行" layout: one row per stock record with color, size and stock, plus a final
    ''' "小计" row.
    ''' </summary>
    Private Sub Disp_row()
        Dim Ck_Kcgl_flag As Boolean = OC_Check_Ygqx("查看商品库存", False, "")
        Dim dr As DataRow

        ' Records are fetched here even when stock display is off, because the rows themselves
        ' come from them.
        SP.Get_All_Spbh_Ys_Cm_Kcsl_From_Spbh(spbh, ck, False)
        Me.DataSource = Nothing
        Me.Controls.Clear()

        '新建DataTable
        Dim dt As DataTable = New DataTable
        dt.Columns.Add("颜色", GetType(String))
        dt.Columns.Add("尺码", GetType(String))
        dt.Columns.Add("库存", GetType(String))

        '添加一行无库存信息，使得网格能显示具体的颜色尺码。
        If IsNothing(SP.Spbh_Ys_Cm_Kcsl) = True Then
            dr = dt.NewRow
            dr("颜色") = "小计"
            dr("尺码") = "小计"
            dr("库存") = 0
            dt.Rows.Add(dr)
        Else
            '显示库存数据
            Dim Ck_SL As Decimal = 0
            For i As Integer = 0 To SP.Spbh_Ys_Cm_Kcsl.GetUpperBound(0)
                dr = dt.NewRow
                dr("颜色") = SP.Spbh_Ys_Cm_Kcsl(i).Ys
                dr("尺码") = SP.Spbh_Ys_Cm_Kcsl(i).Cm
                dr("库存") = SP.Spbh_Ys_Cm_Kcsl(i).Kcsl
                Ck_SL = Ck_SL + SP.Spbh_Ys_Cm_Kcsl(i).Kcsl
                dt.Rows.Add(dr)
            Next
            '添加小计行
            dr = dt.NewRow
            dr("颜色") = "小计"
            dr("尺码") = "小计"
            ' The total is stored as text already formatted with OC_format_Num.
            dr("库存") = Ck_SL.ToString(OC_format_Num)
            dt.Rows.Add(dr)
        End If

        Me.DataSource = dt

        '设置列宽和对齐方式
        For i As Integer = 1 To Me.Columns.Count - 1
            Me.Columns(i).Width = 60
            Me.Columns(i).DefaultCellStyle.Format = OC_format_Num
            Me.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        Me.CurrentCell = Nothing

        Me.ReadOnly = True

        ' Freezing column 1 keeps both color and size visible while scrolling.
        If Me.Columns.Count > 1 Then Me.Columns(1).Frozen = True

        ' Zero stock in record rows shows blank; the total row is left as it is.
        For i As Integer = 0 To Me.Rows.Count - 2
            If OC_DbFiledVal_Ret_DecimalVal(Me.Rows(i).Cells("库存").Value) = 0 Then Me.Rows(i).Cells("库存").Value = DBNull.Value
        Next

        Me.Rows(Me.Rows.Count - 1).DefaultCellStyle.BackColor = SumRow_BackColor
        If Me.Disp_Total_Flag = False Then Me.Rows(Me.Rows.Count - 1).Visible = False

        ' Each stock value is copied to the cell Tag before it may be blanked below, so it stays
        ' readable when stock is hidden.
        For i As Integer = 0 To Me.Rows.Count - 1
            Me.Rows(i).Cells("库存").Tag = Me.Rows(i).Cells("库存").Value
        Next

        ' Without stock display or the "查看商品库存" right, only the blanked stock column remains
        ' visible.
        If Me.Disp_Kcsl_Flag = False Or Ck_Kcgl_flag = False Then
            For i As Integer = 0 To Me.Rows.Count - 1
                Me.Rows(i).Cells("库存").Value = DBNull.Value
            Next
        End If
    End Sub

    ''' <summary>
    ''' Collects every non-zero quantity of the grid layout into Temp_Ys_Cm_SL, row by row, with the
    ''' color taken from the row label and the size from the column name; returns True when at least
    ''' one was found.
    ''' </summary>
    Public Function Get_Have_SL_YsCm() As Boolean
        Temp_Ys_Cm_SL = Nothing
        Dim Index As Integer = -1
        ' Count-2 leaves out the total row and the total column.
        Dim R_Max As Integer = Me.Rows.Count - 2
        Dim C_Max As Integer = Me.Columns.Count - 2
        Dim R_index As Integer
        Dim C_index As Integer
        Dim SL As Decimal

        For R_index = 0 To R_Max
            For C_index = 1 To C_Max
                SL = OC_DbFiledVal_Ret_DecimalVal(Me.Rows(R_index).Cells(C_index).Value.ToString)
                If SL <> 0 Then
                    Index = Index + 1
                    ReDim Preserve Temp_Ys_Cm_SL(Index)
                    Temp_Ys_Cm_SL(Index).Ys = Me.Rows(R_index).Cells("颜色\尺码").Value.ToString
                    Temp_Ys_Cm_SL(Index).Cm = Me.Columns(C_index).Name.ToString
                    Temp_Ys_Cm_SL(Index).SL = SL
                End If
            Next
        Next

        If Index = -1 Then
            Temp_Ys_Cm_SL = Nothing
            Return False
        Else
            Return True
        End If

    End Function

End Class
