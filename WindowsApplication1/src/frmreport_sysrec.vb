Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>
''' 系统日志(系统日志 表，由 Sysrec_Add 写入)：按日期、工号、门店、内容查询，可删除选中的记录
''' </summary>
Public Class frmreport_sysrec
    ''' <summary>
    ''' Placeholder put first in the 工号 list. Find_Rec treats it like an empty choice and adds no 工号
    ''' condition.
    ''' </summary>
    Private Const All_Gh As String = "所有工号"

    Public Sub New()
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Call MyProg.Mdl_公共子程序.SetIcon(Me)
    End Sub

    ''' <summary>
    ''' Sets the range to today's whole day and inserts All_Gh ahead of the filled 工号 items. It
    ''' selects 所有门店 only if Fill_StoreName supplied it, then runs the first query.
    ''' </summary>
    Private Sub frmreport_sysrec_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DTPrq1.Value = Get_CurToday_DateAndTime000000()
        DTPrq2.Value = Get_CurToday_DateAndTime235959()
        Mdl_填充.Fill_Yggh(cmbgh)
        cmbgh.Items.Insert(0, All_Gh)
        cmbgh.Text = All_Gh
        Mdl_填充.Fill_StoreName(CmbStoreName, True, False, False)
        If CmbStoreName.Items.Contains("所有门店") Then CmbStoreName.Text = "所有门店"
        Find_Rec()
    End Sub

    Private Sub btnfind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfind.Click
        Find_Rec()
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' 查询日志，按日期从新到旧显示
    ''' </summary>
    Public Sub Find_Rec()
        ' Declared outside Try so the Finally block can close the reader whether or not the query
        ' fails.
        Dim Rdr As OleDbDataReader = Nothing
        Dim Sql As New System.Text.StringBuilder
        Cursor = Cursors.WaitCursor
        Try
            Sql.Append("select [id],[日期],[工号],[门店名称],[机器编号],[内容] from [系统日志]")
            Sql.Append(" where [日期]>=###").Append(DTPrq1.Value.ToString(OC_format_DateTime)).Append("###")
            Sql.Append(" and [日期]<=###").Append(DTPrq2.Value.ToString(OC_format_DateTime)).Append("###")
            ' Single quotes in the 工号, store and content text are doubled, so they stay inside the
            ' SQL string literal.
            If cmbgh.Text <> "" And cmbgh.Text <> All_Gh Then
                Sql.Append(" and [工号]='").Append(Replace(cmbgh.Text, "'", "''")).Append("'")
            End If
            If CmbStoreName.Text <> "" And CmbStoreName.Text <> "所有门店" Then
                Sql.Append(" and [门店名称]='").Append(Replace(CmbStoreName.Text, "'", "''")).Append("'")
            End If
            If txtnr.Text <> "" Then
                ' The content text is wrapped in % on both sides for a substring match.
                Sql.Append(" and [内容] like '%").Append(Replace(txtnr.Text, "'", "''")).Append("%'")
            End If
            ' id desc breaks ties between entries with the same 日期, putting the highest id first.
            Sql.Append(" order by [日期] desc,[id] desc")

            Dim Dt As New DataTable
            CNmain.RunSql(Sql.ToString, Rdr)
            Dt.Load(Rdr)
            DGV.DataSource = Dt
            ' id stays in the DataTable but is hidden, because btndel_Click reads it from the
            ' selected rows.
            If DGV.Columns.Contains("id") Then DGV.Columns("id").Visible = False
            If DGV.Columns.Contains("日期") Then
                DGV.Columns("日期").DefaultCellStyle.Format = OC_format_DateTime
                DGV.Columns("日期").Width = 150
            End If
            If DGV.Columns.Contains("内容") Then DGV.Columns("内容").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            ' Shows the row count of the loaded table, which is the number of matching log
            ' entries.
            lbsum.Text = "记录数:" & Dt.Rows.Count.ToString
        Catch ex As Exception
            MessageBox.Show("查询系统日志失败！" & vbCrLf & ex.Message)
        Finally
            If Not IsNothing(Rdr) Then Rdr.Close()
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btndel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndel.Click
        ' After confirmation, deletes each selected row by its id. The loop stops at the first
        ' Sysrec_Del that returns False. The grid is reloaded either way, so it shows what
        ' remains.
        If DGV.SelectedRows.Count = 0 Then MessageBox.Show("请先在表格中选择要删除的记录！") : Exit Sub
        If MessageBox.Show("确定要删除选中的 " & DGV.SelectedRows.Count.ToString & " 条系统日志吗？", "提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        For Each Row As DataGridViewRow In DGV.SelectedRows
            If Sysrec_Del(CInt(Row.Cells("id").Value)) = False Then Exit For
        Next
        Find_Rec()
    End Sub
End Class
