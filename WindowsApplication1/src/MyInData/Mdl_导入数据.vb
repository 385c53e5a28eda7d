Option Compare Text
Imports System.IO

Namespace MyInData
    ''' <summary>
    ''' 导入数据:把txt文件、Excel文件、已有单据或筛选出的商品读入一组并行数组(IN_*)，供单据录入使用。
    ''' IN_Rec_num 为记录数-1(-1 表示没有记录)，各数组下标 0..IN_Rec_num。
    ''' 单价、折扣未给出时为 Con_NotVal。
    ''' </summary>
    Module Mdl_导入数据

        Public IN_Rec_num As Integer = -1
        Public IN_spbh() As String      '商品编号(或条码、助记码)
        Public IN_ys() As String        '颜色
        Public IN_cm() As String        '尺码
        Public IN_SL() As Decimal       '数量
        Public IN_DJ() As Decimal       '单价
        Public IN_ZK() As Decimal       '折扣
        Public IN_HDname() As String    '活动名称
        Public IN_HDtype() As String    '活动类型
        Public IN_ID() As Integer       '源单据明细的id(零售按单退货)

        '导入出错的记录
        Private Err_Text() As String
        ''' <summary>
        ''' Err_Num is the last used index, or -1 when no failure is recorded. Err_Line holds a
        ''' 1-based source line number, or 0 when the value given was not numeric.
        ''' </summary>
        Private Err_Line() As Integer
        Private Err_Num As Integer = -1

        ''' <summary>
        ''' 清空导入数组
        ''' </summary>
        Public Sub InData_Clear()
            IN_Rec_num = -1
            ' The arrays become empty rather than Nothing, so their upper bound is -1, matching
            ' IN_Rec_num.
            IN_spbh = New String() {} : IN_ys = New String() {} : IN_cm = New String() {}
            IN_SL = New Decimal() {} : IN_DJ = New Decimal() {} : IN_ZK = New Decimal() {}
            IN_HDname = New String() {} : IN_HDtype = New String() {}
            IN_ID = New Integer() {}
        End Sub

        ''' <summary>
        ''' 增加一条导入记录
        ''' </summary>
        Public Sub InData_Add(ByVal Spbh As String, ByVal Ys As String, ByVal Cm As String, ByVal SL As Decimal, _
                              Optional ByVal Dj As Decimal = -987654321, Optional ByVal Zk As Decimal = -987654321, _
                              Optional ByVal HDname As String = "", Optional ByVal HDtype As String = "", Optional ByVal ID As Integer = 0)
            ' A negative count resets every array first, so all nine start together at index 0.
            If IN_Rec_num < 0 Then InData_Clear()
            IN_Rec_num += 1
            ' Each add grows all nine arrays by one, which keeps them parallel. ReDim Preserve
            ' copies each array every time.
            ReDim Preserve IN_spbh(IN_Rec_num), IN_ys(IN_Rec_num), IN_cm(IN_Rec_num), IN_SL(IN_Rec_num), IN_DJ(IN_Rec_num), IN_ZK(IN_Rec_num)
            ReDim Preserve IN_HDname(IN_Rec_num), IN_HDtype(IN_Rec_num), IN_ID(IN_Rec_num)
            IN_spbh(IN_Rec_num) = Spbh
            IN_ys(IN_Rec_num) = Ys
            IN_cm(IN_Rec_num) = Cm
            IN_SL(IN_Rec_num) = SL
            ' -987654321 marks a value not given. For example, InData_Add("A001", "", "", 2)
            ' stores Con_NotVal for both price and discount. An explicit -987654321 is treated the
            ' same way.
            IN_DJ(IN_Rec_num) = IIf(Dj = -987654321, Con_NotVal, Dj)
            IN_ZK(IN_Rec_num) = IIf(Zk = -987654321, Con_NotVal, Zk)
            IN_HDname(IN_Rec_num) = HDname
            IN_HDtype(IN_Rec_num) = HDtype
            IN_ID(IN_Rec_num) = ID
        End Sub

#Region "导入出错记录"
        Public Sub InData_Err_Init()
            Err_Num = -1
            Err_Text = New String() {}
            Err_Line = New Integer() {}
        End Sub

        ''' <summary>
        ''' 记录一条导入失败的内容及其行号
        ''' </summary>
        Public Sub InData_Err_AddRec(ByVal Sou_Text As Object, ByVal Line_No As Object)
            If Err_Num < 0 Then InData_Err_Init()
            Err_Num += 1
            ReDim Preserve Err_Text(Err_Num), Err_Line(Err_Num)
            ' Nothing or DBNull text is stored as "", and a non-numeric line number is stored as
            ' 0.
            Err_Text(Err_Num) = If(IsNothing(Sou_Text) OrElse IsDBNull(Sou_Text), "", CStr(Sou_Text))
            Err_Line(Err_Num) = If(IsNumeric(Line_No), CInt(Line_No), 0)
        End Sub

        Public ReadOnly Property InData_Err_Count() As Integer
            Get
                Return Err_Num + 1
            End Get
        End Property

        ''' <summary>
        ''' 导入完成后的提示:已处理的记录数、失败的记录及行号
        ''' </summary>
        Public Sub InData_Err_Disp_Report(ByVal Rec_Index As Integer, ByVal Title As String)
            If Title = "" Then Title = "导入"
            Dim Msg As New System.Text.StringBuilder
            ' Rec_Index is a last index, so 9 gives "共处理记录:10 条".
            Msg.Append("共处理记录:").Append(Rec_Index + 1).Append(" 条")
            If Err_Num < 0 Then
                Msg.Append("，全部导入成功！")
            Else
                Msg.Append("，其中 ").Append(Err_Num + 1).Append(" 条导入失败:")
                For i As Integer = 0 To Err_Num
                    ' Only the first 30 failures are listed, and then "......" ends the list.
                    If i >= 30 Then Msg.Append(vbCrLf & "......") : Exit For
                    Msg.Append(vbCrLf).Append("第 ").Append(Err_Line(i)).Append(" 条: ").Append(Err_Text(i))
                Next
            End If
            MessageBox.Show(Msg.ToString, Title)
        End Sub
#End Region

#Region "从文件导入"
        ''' <summary>
        ''' 从txt文件导入。每行一条:编码[分隔符 数量[分隔符 单价[分隔符 折扣]]]，分隔符可以是逗号、Tab、空格或分号；
        ''' 没有数量时数量为1。文件名为空时弹出选择文件窗口。
        ''' </summary>
        Public Function InData_From_Txtfile(ByVal DjType As String, Optional ByVal FileName As String = "") As Boolean
            If FileName = "" Then
                Dim ofd As New OpenFileDialog
                ofd.Filter = "txt文件|*.txt|所有文件|*.*"
                ofd.Title = "选择要导入的txt文件"
                ' Cancelling the dialog returns False without a message.
                If ofd.ShowDialog <> DialogResult.OK Then Return False
                FileName = ofd.FileName
            End If
            Try
                If File.Exists(FileName) = False Then
                    MessageBox.Show("文件不存在:" & FileName, "提示")
                    Return False
                End If
                ' Get_File_Encoding reads the whole file once to pick the encoding, and then
                ' ReadAllLines reads it again with that encoding.
                Dim Lines() As String = File.ReadAllLines(FileName, Get_File_Encoding(FileName))
                Return InData_From_Lines(Lines)
            Catch ex As Exception
                MessageBox.Show("读取txt文件失败！" & vbCrLf & ex.Message, "提示")
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 把文本行(编码,数量,单价,折扣)读入导入数组，空行跳过
        ''' </summary>
        Public Function InData_From_Lines(ByVal Lines() As String) As Boolean
            ' Both the record and error lists are reset, so each import starts empty and reports
            ' only its own failures.
            InData_Clear()
            InData_Err_Init()
            For n As Integer = 0 To Lines.GetUpperBound(0)
                Dim S As String = Lines(n).Trim
                If S = "" Then Continue For
                ' Empty pieces are dropped. For example, "A001, 2 ; 15.5" gives
                ' {"A001","2","15.5"}: quantity 2, price 15.5 and no discount given.
                Dim F() As String = S.Split(New Char() {","c, ControlChars.Tab, " "c, ";"c, "，"c}, StringSplitOptions.RemoveEmptyEntries)
                Dim Sl As Decimal = 1, Dj As Decimal = -987654321, Zk As Decimal = -987654321
                If F.Length > 1 Then
                    ' Only a non-numeric quantity rejects the line, which is logged with its
                    ' 1-based line number n+1. A non-numeric price or discount is simply left as
                    ' not given.
                    If Not IsNumeric(F(1)) Then InData_Err_AddRec(S, n + 1) : Continue For
                    Sl = CDec(F(1))
                End If
                If F.Length > 2 AndAlso IsNumeric(F(2)) Then Dj = CDec(F(2))
                If F.Length > 3 AndAlso IsNumeric(F(3)) Then Zk = CDec(F(3))
                InData_Add(F(0).Trim, "", "", Sl, Dj, Zk)
            Next
            ' The report appears only when something failed. It is passed the upper bound of all
            ' lines, blank ones included, so the count it shows is the file's line count.
            If Err_Num >= 0 Then InData_Err_Disp_Report(Lines.GetUpperBound(0), "导入")
            ' If nothing was imported, the result is False with a message, shown after any failure
            ' report.
            If IN_Rec_num = -1 Then
                MessageBox.Show("文件中没有可以导入的记录！", "提示")
                Return False
            End If
            Return True
        End Function

        ''' <summary>
        ''' 从Excel文件导入(第一行为列名)。编码取"商品编号"、"条形码"或"条码"列，没有这些列时取第一列；
        ''' 数量取"数量"列(没有时为1)，单价取"单价"列，折扣取"折扣"列；颜色、尺码列可选。
        ''' </summary>
        Public Function InData_From_Xlsfile(ByVal DjType As String, Optional ByVal FileName As String = "") As Boolean
            Dim Dt As DataTable = ExcelProc.Mdl_npoi.ReadExcelToDatatable(FileName)
            ' A Nothing table from the reader gives False with no further message here.
            If IsNothing(Dt) Then Return False
            Return InData_From_DataTable(Dt)
        End Function

        Public Function InData_From_DataTable(ByVal Dt As DataTable) As Boolean
            InData_Clear()
            InData_Err_Init()
            If Dt.Columns.Count = 0 Then
                MessageBox.Show("Excel文件中没有可以导入的记录！", "提示")
                Return False
            End If
            ' Names are tried in the given order, so a "商品编号" column wins over "条形码" when both
            ' exist. With none of them, the first column is used as the code.
            Dim Col_Bh As String = Find_Col(Dt, "商品编号", "条形码", "条码", "编码")
            If Col_Bh = "" Then Col_Bh = Dt.Columns(0).ColumnName
            Dim Col_Sl As String = Find_Col(Dt, "数量")
            Dim Col_Dj As String = Find_Col(Dt, "单价")
            Dim Col_Zk As String = Find_Col(Dt, "折扣")
            Dim Col_Ys As String = Find_Col(Dt, "颜色")
            Dim Col_Cm As String = Find_Col(Dt, "尺码")
            For n As Integer = 0 To Dt.Rows.Count - 1
                Dim R As DataRow = Dt.Rows(n)
                ' An empty code cell skips the row silently. DBNull.ToString gives "", so a null
                ' cell is skipped too.
                Dim Bh As String = R(Col_Bh).ToString.Trim
                If Bh = "" Then Continue For
                Dim Sl As Decimal = 1, Dj As Decimal = -987654321, Zk As Decimal = -987654321
                If Col_Sl <> "" Then
                    ' n+2 is the sheet row: row 1 holds the column names and n starts at 0, so the
                    ' first data row is reported as 2.
                    If Not IsNumeric(R(Col_Sl).ToString) Then InData_Err_AddRec(Bh, n + 2) : Continue For
                    Sl = CDec(R(Col_Sl).ToString)
                End If
                If Col_Dj <> "" AndAlso IsNumeric(R(Col_Dj).ToString) Then Dj = CDec(R(Col_Dj).ToString)
                If Col_Zk <> "" AndAlso IsNumeric(R(Col_Zk).ToString) Then Zk = CDec(R(Col_Zk).ToString)
                ' A missing colour or size column gives "" for that field.
                InData_Add(Bh, If(Col_Ys = "", "", R(Col_Ys).ToString.Trim), If(Col_Cm = "", "", R(Col_Cm).ToString.Trim), Sl, Dj, Zk)
            Next
            If Err_Num >= 0 Then InData_Err_Disp_Report(Dt.Rows.Count - 1, "导入")
            If IN_Rec_num = -1 Then
                MessageBox.Show("Excel文件中没有可以导入的记录！", "提示")
                Return False
            End If
            Return True
        End Function

        Private Function Find_Col(ByVal Dt As DataTable, ByVal ParamArray Names() As String) As String
            For Each N As String In Names
                For Each C As DataColumn In Dt.Columns
                    ' Column names are trimmed before comparing, and Option Compare Text makes the
                    ' match ignore case. The real, untrimmed name is returned, so it can index the
                    ' row.
                    If C.ColumnName.Trim = N Then Return C.ColumnName
                Next
            Next
            Return ""
        End Function

        '有BOM按BOM，否则能按UTF-8解码就用UTF-8，不能则按GBK(中文Windows的txt)
        Private Function Get_File_Encoding(ByVal FileName As String) As System.Text.Encoding
            Dim B() As Byte = File.ReadAllBytes(FileName)
            ' A UTF-8 byte order mark returns UTF8, and either two-byte order mark returns
            ' Unicode.
            If B.Length >= 3 AndAlso B(0) = &HEF AndAlso B(1) = &HBB AndAlso B(2) = &HBF Then Return System.Text.Encoding.UTF8
            If B.Length >= 2 AndAlso ((B(0) = &HFF AndAlso B(1) = &HFE) OrElse (B(0) = &HFE AndAlso B(1) = &HFF)) Then Return System.Text.Encoding.Unicode
            Try
                ' throwOnInvalidBytes True makes GetString throw on any invalid UTF-8 sequence, so
                ' only a fully valid file is read as UTF-8. Plain ASCII also passes here.
                Dim Strict As New System.Text.UTF8Encoding(False, True)
                Strict.GetString(B)
                Return System.Text.Encoding.UTF8
            Catch ex As Exception
            End Try
            Try
                ' Code page 936 (GBK) is tried next, and Encoding.Default is used if it can't be
                ' obtained.
                Return System.Text.Encoding.GetEncoding(936)
            Catch ex As Exception
                Return System.Text.Encoding.Default
            End Try
        End Function
#End Region

#Region "从单据导入"
        ''' <summary>
        ''' 选择一张单据，把它的商品明细读入导入数组(由 frmselect_djbh 读取)
        ''' </summary>
        Public Function InData_From_Djbh(ByVal DjType As String) As Boolean
            ' The arrays are cleared before the dialog, so cancelling leaves no records. The
            ' result is True only after OK with at least one record counted in IN_Rec_num.
            InData_Clear()
            Dim F As New frmselect_djbh
            F.Set_DjType = DjType
            If F.ShowDialog <> DialogResult.OK Then
                F.Dispose()
                Return False
            End If
            F.Dispose()
            Return IN_Rec_num >= 0
        End Function

        ''' <summary>
        ''' 按条件筛选商品导入(由 frmselect_sp 筛选)
        ''' </summary>
        Public Function InData_From_SelectDoc(ByVal DjType As String, ByVal CkName As String) As Boolean
            InData_Clear()
            Dim F As New frmselect_sp(DjType, CkName)
            If F.ShowDialog <> DialogResult.OK Then
                F.Dispose()
                Return False
            End If
            F.Dispose()
            ' Ret_Input_Val is read after the form closes. If it is Nothing, the result is False
            ' and the arrays stay empty.
            If IsNothing(Ret_Input_Val) Then Return False
            For i As Integer = 0 To Ret_Input_Val.GetUpperBound(0)
                ' Each selected item is added with its quantity only, so price and discount become
                ' Con_NotVal.
                InData_Add(Ret_Input_Val(i).spbh, Ret_Input_Val(i).Ys, Ret_Input_Val(i).Cm, Ret_Input_Val(i).sl)
            Next
            Return IN_Rec_num >= 0
        End Function
#End Region

    End Module
End Namespace
