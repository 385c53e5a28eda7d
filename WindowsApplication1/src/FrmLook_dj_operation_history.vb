Option Compare Text
Imports WindowsApplication1.MyProg
''' <summary>
''' 查看单据的操作历史（单据操作历史表：保存、审核、修改备注、作废等）
''' </summary>
Public Class FrmLook_dj_operation_history
    ''' <summary>
    ''' Everything happens in the constructor; the form ends either filled with the history rows or
    ''' already disposed.
    ''' </summary>
    Public Sub New(ByVal DjType As String, ByVal Djbh As String)
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        ' An unsaved document has no number and so no history. The form disposes itself before
        ' querying, which is also what a failed query leads to.
        If Djbh = "" Then
            MessageBox.Show("单据还没有保存，没有操作记录！", "提示")
            Me.Dispose()
            Return
        End If
        Try
            ' Quotes in the number are doubled for the SQL literal; rows come back oldest first.
            DGV.DataSource = Dj_Sql_To_DataTable("select 日期,事件,单据类型,单据编号,工号,门店名称,机器编号,备注 from [单据操作历史] where [单据编号]='" & Replace(Djbh, "'", "''") & "' order by 日期")
        Catch ex As Exception
            MessageBox.Show("读取单据的操作记录失败！" & vbCrLf & ex.Message, "提示")
            Me.Dispose()
            Return
        End Try
        If DGV.Columns.Contains("日期") Then DGV.Columns("日期").DefaultCellStyle.Format = OC_format_DateTime
        If DGV.Columns.Contains("备注") Then DGV.Columns("备注").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        lbtitle.Text = DjType & "：" & Djbh & "    操作记录 " & DGV.Rows.Count & " 条"
    End Sub
End Class
