Option Compare Text
Imports System.Data.OleDb
Namespace Fastreport_Prn
    ''' <summary>
    ''' 打印用数据表的填充：公司信息、客户/供应商信息、表格明细、单据汇总的列和值
    ''' </summary>
    Module Mdl_prn
        ''' <summary>
        ''' 在表中加入一个文本列（已有则不加），并把值写入第一行（没有行时先加一行）
        ''' </summary>
        Public Sub Dt_Add_ColAndVal_Str(ByRef Dt As DataTable, ByVal ColName As String, ByVal Val As String)
            If Dt Is Nothing Then Exit Sub
            ' Writing the same ColName again overwrites the earlier value, because only row 0 is
            ' ever written.
            If Not Dt.Columns.Contains(ColName) Then Dt.Columns.Add(ColName, GetType(String))
            If Dt.Rows.Count = 0 Then Dt.Rows.Add(Dt.NewRow)
            Dt.Rows(0)(ColName) = IIf(Val Is Nothing, "", Val)
        End Sub

        ''' <summary>
        ''' 填充公司信息列到打印的数据集表里
        ''' </summary>
        Public Sub Prn_Fill_Gsxx(ByRef Dt As DataTable)
            Dt_Add_ColAndVal_Str(Dt, "公司名称", LOC_Str_gsmc)
            Dt_Add_ColAndVal_Str(Dt, "公司地址", LOC_Str_gsdz)
            Dt_Add_ColAndVal_Str(Dt, "公司联系人", LOC_Str_gslxr)
            Dt_Add_ColAndVal_Str(Dt, "公司电话", LOC_Str_gsdh)
            Dt_Add_ColAndVal_Str(Dt, "公司传真", LOC_Str_gscz)
            Dt_Add_ColAndVal_Str(Dt, "公司手机", LOC_Str_gssj)
            Dt_Add_ColAndVal_Str(Dt, "公司email", LOC_Str_gse_mail)
            Dt_Add_ColAndVal_Str(Dt, "公司网站", LOC_Str_gshttp)
            Dt_Add_ColAndVal_Str(Dt, "公司银行账号", LOC_Str_gszh)
            Dt_Add_ColAndVal_Str(Dt, "公司税号", LOC_Str_gssh)
            Dt_Add_ColAndVal_Str(Dt, "公司开户行", LOC_Str_gskhh)
            Dt_Add_ColAndVal_Str(Dt, "当前门店", OC_Curr_StoreName)
            Dt_Add_ColAndVal_Str(Dt, "当前工号", OC_Curr_Gh)
            ' The print time is taken when the table is filled, not when the report is printed.
            Dt_Add_ColAndVal_Str(Dt, "打印时间", Now.ToString("yyyy-MM-dd HH:mm:ss"))
        End Sub

        ''' <summary>
        ''' 把表格中显示的列和行（不含新行）写入打印数据表，列名用表格列的Name，值用显示的文本
        ''' </summary>
        Public Sub Prn_Fill_Dgv_To_DataTable(ByRef Dt As DataTable, ByRef Dgv As DataGridView)
            If Dt Is Nothing OrElse Dgv Is Nothing Then Exit Sub
            Dim Cols As New List(Of DataGridViewColumn)
            For Each Col As DataGridViewColumn In Dgv.Columns
                If Col.Visible = False Then Continue For
                ' Image and button columns hold no printable text, so they are skipped.
                If TypeOf Col Is DataGridViewImageColumn OrElse TypeOf Col Is DataGridViewButtonColumn Then Continue For
                Dim ColName As String = IIf(Col.Name <> "", Col.Name, Col.HeaderText)
                ' A column is skipped if its name is empty or already exists in Dt. Only the grid
                ' columns that were newly added are filled below.
                If ColName = "" OrElse Dt.Columns.Contains(ColName) Then Continue For
                Dt.Columns.Add(ColName, GetType(String))
                Cols.Add(Col)
            Next
            Cols.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))
            For Each Row As DataGridViewRow In Dgv.Rows
                If Row.IsNewRow Then Continue For
                Dim Dr As DataRow = Dt.NewRow
                For Each Col As DataGridViewColumn In Cols
                    ' The same Name-or-HeaderText rule is used as when the columns were added, so
                    ' each value lands in its own column.
                    Dr(IIf(Col.Name <> "", Col.Name, Col.HeaderText)) = Cell_Text(Row.Cells(Col.Index))
                Next
                Dt.Rows.Add(Dr)
            Next
        End Sub

        Private Function Cell_Text(ByVal Cell As DataGridViewCell) As String
            Dim v As Object = Nothing
            Try
                ' FormattedValue can throw when formatting fails, and then the raw Value is used
                ' instead.
                v = Cell.FormattedValue
            Catch ex As Exception
                v = Cell.Value
            End Try
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            ' Check boxes, whether stored as Boolean or as CheckState, print as 是 when checked and
            ' as blank otherwise. Indeterminate also prints blank.
            If TypeOf v Is Boolean Then Return IIf(CBool(v), "是", "")
            If TypeOf v Is System.Windows.Forms.CheckState Then Return IIf(CType(v, CheckState) = CheckState.Checked, "是", "")
            Return v.ToString
        End Function

        ''' <summary>
        ''' 把一条记录的各字段写入打印数据表（每个字段一列）；查不到记录时只写入编号列
        ''' </summary>
        Private Sub Fill_Dt_From_Table(ByRef Dt As DataTable, ByVal TableName As String, ByVal KeyName As String, ByVal KeyVal As String)
            Dim Rdr As OleDbDataReader = Nothing
            Try
                ' Table and key names are put in brackets and quotes in the key value are doubled.
                ' Only the first matching record is read.
                CNmain.RunSql("select * from [" & TableName & "] where [" & KeyName & "]='" & Replace(KeyVal, "'", "''") & "'", Rdr)
                If Not IsNothing(Rdr) AndAlso Rdr.Read() Then
                    For i As Integer = 0 To Rdr.FieldCount - 1
                        Dim v As Object = Rdr.GetValue(i)
                        ' Binary fields such as pictures are skipped, so only text-convertible
                        ' fields become columns.
                        If TypeOf v Is Byte() Then Continue For
                        Dt_Add_ColAndVal_Str(Dt, Rdr.GetName(i), IIf(IsDBNull(v), "", Convert.ToString(v)))
                    Next
                Else
                    ' When no record is found, the key column still carries the searched code, so
                    ' the report can show it.
                    Dt_Add_ColAndVal_Str(Dt, KeyName, KeyVal)
                End If
            Catch ex As Exception
                MessageBox.Show("读取" & TableName & "失败！" & vbCrLf & ex.Message, "提示")
            Finally
                ' The reader is closed in Finally, so it is released on success, on no match and
                ' on error.
                If Not IsNothing(Rdr) Then Rdr.Close()
            End Try
        End Sub

        ''' <summary>
        ''' 填充客户信息到打印数据表
        ''' </summary>
        Public Sub Prn_Fill_khxx(ByRef Dt As DataTable, ByVal Khbh As String)
            Fill_Dt_From_Table(Dt, "客户信息", "客户编号", Khbh)
        End Sub

        ''' <summary>
        ''' 填充供应商信息到打印数据表
        ''' </summary>
        Public Sub Prn_Fill_Gysxx(ByRef Dt As DataTable, ByVal Gysbh As String)
            Fill_Dt_From_Table(Dt, "供应商信息", "供应商编号", Gysbh)
        End Sub
    End Module
End Namespace
