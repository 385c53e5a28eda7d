Option Compare Text
Imports WindowsApplication1.MyProg

''' <summary>
''' 会员设置【不同的会员类别设置不同的积分换算比率】：每个会员类别消费多少金额积 1 分，
''' 保存在 [类别积分设置表]（项目='会员'）。比率为 0 的类别不积分。
''' </summary>
Public Class frmset_hy_jfhs_hylb
    ''' <summary>
    ''' The [项目] value that keeps this form's rows in [类别积分设置表] apart from those of other forms.
    ''' Both the delete and the insert in btnsave_Click filter on it, so saving here never touches
    ''' rows stored under another 项目.
    ''' </summary>
    Private Const XM As String = "会员"
    Private Dt As New DataTable

    Public Sub New()
        InitializeComponent()
        SetIcon(Me)
    End Sub

    ''' <summary>
    ''' Builds the grid from two reads. The first collects the saved ratios by 类别编号. The second
    ''' lists every member category name, and a category with no saved ratio shows 0. A saved ratio
    ''' whose category no longer exists in [会员类别] gets no grid row, so the next save removes it.
    ''' </summary>
    Private Sub my_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim rd As OleDb.OleDbDataReader = Nothing
        Dim Bl As New Dictionary(Of String, Decimal)
        Dt = New DataTable
        Dt.Columns.Add("会员类别", GetType(String))
        Dt.Columns.Add("积分换算比率", GetType(Decimal))
        Try
            CNmain.RunSql("select [类别编号],[积分比率] from [类别积分设置表] where [项目]='" & XM & "'", rd)
            Do While rd.Read
                ' If the same 类别编号 appears twice, the later row read overwrites the earlier one in
                ' the dictionary.
                Bl(Convert.ToString(rd("类别编号"))) = OC_DbFiledVal_Ret_DecimalVal(rd("积分比率"))
            Loop
            rd.Close() : rd = Nothing
            CNmain.RunSql("select [类别名称] as 类别 from [会员类别] order by [类别名称]", rd)
            Do While rd.Read
                Dim lb As String = Convert.ToString(rd(0))
                ' A category with an empty name gets no row, so it can never be saved with a
                ' ratio.
                If lb = "" Then Continue Do
                Dt.Rows.Add(lb, If(Bl.ContainsKey(lb), Bl(lb), 0D))
            Loop
        Catch ex As Exception
            MessageBox.Show("读取积分换算比率失败！" & vbCrLf & ex.Message)
        Finally
            If Not IsNothing(rd) Then rd.Close()
        End Try
        ' Binding still runs after a read error, so the grid shows whatever rows were added before
        ' the failure.
        DGV.DataSource = Dt
        DGV.Columns("会员类别").ReadOnly = True
        DGV.Columns("积分换算比率").DefaultCellStyle.Format = "0.00"
    End Sub

    Private Sub DGV_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGV.DataError
        MessageBox.Show("积分换算比率要求是数值！", "提示")
        ' Cancelling keeps the bad text in the cell for correction instead of letting the grid
        ' raise its default error.
        e.Cancel = True
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        ' Commits the cell still in edit, so the check below sees the value just typed.
        DGV.EndEdit()
        For Each r As DataRow In Dt.Rows
            ' An emptied cell is stored as 0, which means this category earns no points.
            If IsDBNull(r("积分换算比率")) Then r("积分换算比率") = 0D
            If CDec(r("积分换算比率")) < 0 Then
                MessageBox.Show("【" & r("会员类别") & "】的积分换算比率不能小于0！", "提示")
                Exit Sub
            End If
        Next
        ' All rows for this 项目 are deleted and reinserted inside one transaction, so a failed
        ' insert rolls back to the previous full set.
        CNmain.BeginTransaction()
        Try
            CNmain.RunSql("delete from [类别积分设置表] where [项目]='" & XM & "'")
            For Each r As DataRow In Dt.Rows
                ' With the invariant culture the SQL always gets a dot decimal, for example 2.5
                ' and never 2,5.
                CNmain.RunSql("insert into [类别积分设置表] ([项目],[类别编号],[积分比率]) values ('" & XM & "','" & Replace(r("会员类别").ToString, "'", "''") & "'," & CDec(r("积分换算比率")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")")
            Next
            CNmain.Commit()
        Catch ex As Exception
            CNmain.Rollback()
            MessageBox.Show("保存积分换算比率失败！" & vbCrLf & ex.Message)
            Exit Sub
        End Try
        MessageBox.Show("保存完成！", "提示")
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
