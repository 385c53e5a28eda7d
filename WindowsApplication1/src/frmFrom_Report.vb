Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg

''' <summary>
''' A plain result window: a grid that shows the rows of a query. frmset_runsql hands it the open
''' reader of a SELECT (Disp_SQL_Ret_Sqlrd); FrmDOC fills DGV itself (purchase history, the whole
''' colour/size table) and hides the record-count strip pandisp_text.
''' </summary>
Public Class frmFrom_Report

    Sub New()
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
    End Sub

    ''' <summary>
    ''' Loads every row of the reader into the grid, then closes the reader. Column names and
    ''' value types come from the query, so money reads back as Decimal and dates as Date.
    ''' </summary>
    Public Sub Disp_SQL_Ret_Sqlrd(ByRef Sqlrd As OleDbDataReader)
        Dim Dt As New DataTable
        Try
            If Not IsNothing(Sqlrd) Then
                If Not Sqlrd.IsClosed Then Dt.Load(Sqlrd)
            End If
            DGV.DataSource = Nothing
            DGV.Columns.Clear()
            DGV.DataSource = Dt
            For Each Col As DataGridViewColumn In DGV.Columns
                Col.SortMode = DataGridViewColumnSortMode.Automatic
                Select Case Type.GetTypeCode(Col.ValueType)
                    Case TypeCode.Decimal, TypeCode.Double, TypeCode.Single, TypeCode.Int16, TypeCode.Int32, TypeCode.Int64
                        Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Case TypeCode.DateTime
                        Col.DefaultCellStyle.Format = OC_format_DateTime
                End Select
            Next
            lbrecnum.Text = "记录数:" & Dt.Rows.Count.ToString
        Catch ex As Exception
            MessageBox.Show("显示查询结果失败！" & vbCrLf & ex.Message, "提示")
        Finally
            If Not IsNothing(Sqlrd) Then Sqlrd.Close()
        End Try
    End Sub

    Private Sub DGV_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DGV.DataBindingComplete
        ' Also counts rows when a caller sets DGV.DataSource itself.
        lbrecnum.Text = "记录数:" & DGV.Rows.Count.ToString
    End Sub

    Private Sub DGV_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGV.DataError
        ' A value the column cannot format (e.g. a blank date) is shown as it is, without a box.
        e.ThrowException = False
    End Sub

    Private Sub btnprn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprn.Click
        Dim Frm As New frmprndgv(DGV, Me.Name & "." & DGV.Name, Me.Text, LBmain.Text)
        If Frm Is Nothing OrElse Frm.IsDisposed Then Exit Sub
        Frm.ShowDialog()
        Frm.Dispose()
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
