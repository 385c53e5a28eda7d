Option Compare Text
''' <summary>
''' 业务单据类型对应的数据表（总表、明细表）
''' </summary>
Module Mdl_单据表名
    ''' <summary>
    ''' 单据的总表（盘点、报损、报溢、转仓、调拨单每行都带表头字段，总表即明细表）
    ''' </summary>
    Public Function Dj_Zb_TableName(ByVal DjType As String) As String
        ' Under Option Compare Text the match ignores case. Paired types share a table: Jh_cjtzd
        ' uses 进货总表 like Jh_zsd, and pf_cjtzd uses 批发总表 like Pf_zsd.
        Select Case DjType
            Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd : Return "进货总表"
            Case YwDj_Type.Jh_ydd : Return "进货待审核单总表"
            Case YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd : Return "批发总表"
            Case YwDj_Type.Pf_ydd : Return "批发待审核单总表"
            Case YwDj_Type.Pd_zsd : Return "盘点单"
            Case YwDj_Type.Pd_ydd : Return "盘点待审核单"
            Case YwDj_Type.Bs_zsd : Return "报损单"
            Case YwDj_Type.Bs_ydd : Return "报损待审核单"
            Case YwDj_Type.By_zsd : Return "报溢单"
            Case YwDj_Type.By_ydd : Return "报溢待审核单"
            Case YwDj_Type.Zc_zsd : Return "转仓单"
            Case YwDj_Type.Zc_ydd : Return "转仓待审核单"
            Case YwDj_Type.Db_zsd : Return "调拨单"
            Case YwDj_Type.Db_ydd : Return "调拨待审核单"
            Case YwDj_Type.Lsd, YwDj_Type.Lsthd : Return "零售总表"
            ' An unknown type gives "", not an error, so callers must check for "" before building
            ' SQL from the name.
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>
    ''' 单据的明细表
    ''' </summary>
    Public Function Dj_Mx_TableName(ByVal DjType As String) As String
        Select Case DjType
            Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd : Return "进货明细表"
            Case YwDj_Type.Jh_ydd : Return "进货待审核单明细表"
            Case YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd : Return "批发明细表"
            Case YwDj_Type.Pf_ydd : Return "批发待审核单明细表"
            Case YwDj_Type.Lsd, YwDj_Type.Lsthd : Return "零售明细表"
            ' Types without their own detail table fall back to the total-table name, so 盘点单 and
            ' the other single-table types return the same name from both functions, and an
            ' unknown type still gives "".
            Case Else : Return Dj_Zb_TableName(DjType)
        End Select
    End Function

    ''' <summary>
    ''' 把查询结果读入 DataTable（每列按读出的值的类型）
    ''' </summary>
    Public Function Dj_Sql_To_DataTable(ByVal SqlStr As String) As DataTable
        Dim Dt As New DataTable
        Dim Rdr As System.Data.OleDb.OleDbDataReader = Nothing
        Try
            CNmain.RunSql(SqlStr, Rdr)
            ' A reader left as Nothing gives an empty table with no columns rather than an
            ' exception.
            If IsNothing(Rdr) Then Return Dt
            For i As Integer = 0 To Rdr.FieldCount - 1
                ' GetFieldType can throw or return Nothing; the column then falls back to Object
                ' so any value read later still fits.
                Dim t As Type = GetType(Object)
                Try
                    t = Rdr.GetFieldType(i)
                Catch ex As Exception
                End Try
                If t Is Nothing Then t = GetType(Object)
                Dim n As String = Rdr.GetName(i)
                ' DataTable rejects duplicate column names, so a joined query returning 单据编号 twice
                ' gets columns 单据编号 and 单据编号_.
                While Dt.Columns.Contains(n)
                    n &= "_"
                End While
                Dt.Columns.Add(n, t)
            Next
            While Rdr.Read()
                Dim Dr As DataRow = Dt.NewRow
                For i As Integer = 0 To Rdr.FieldCount - 1
                    Dim v As Object = Rdr.GetValue(i)
                    Try
                        ' A value the column type will not take is stored as DBNull, so one bad
                        ' cell does not stop the whole read.
                        Dr(i) = IIf(v Is Nothing, DBNull.Value, v)
                    Catch ex As Exception
                        Dr(i) = DBNull.Value
                    End Try
                Next
                Dt.Rows.Add(Dr)
            End While
        Finally
            ' The reader is closed even when reading throws; the exception itself still reaches
            ' the caller.
            If Not IsNothing(Rdr) Then Rdr.Close()
        End Try
        Return Dt
    End Function
End Module
