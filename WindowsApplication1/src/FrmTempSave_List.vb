Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>
''' 软件异常退出时没保存的单据：列出 临时单据 中的单据(按生成日期)，打开一张时交给 Look_TempSave_DJ
''' </summary>
Public Class FrmTempSave_List
    Inherits System.Windows.Forms.Form

    Friend WithEvents DGV As New DataGridView
    Friend WithEvents btnopen As New Button
    Friend WithEvents btnclose As New Button

    Public Sub New()
        Me.Text = "软件异常退出时没保存的单据"
        Me.Size = New Size(640, 420)
        DGV.Dock = DockStyle.Top
        DGV.Height = 330
        DGV.ReadOnly = True
        ' With no blank new-row at the bottom, CurrentRow can only be a real document row or
        ' Nothing.
        DGV.AllowUserToAddRows = False
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGV.MultiSelect = False
        btnopen.Text = "打开单据"
        btnopen.Location = New Point(400, 345)
        btnclose.Text = "关闭"
        btnclose.Location = New Point(510, 345)
        Me.Controls.AddRange(New Control() {DGV, btnopen, btnclose})
        Call MyProg.Mdl_公共子程序.SetIcon(Me)
    End Sub

    Private Sub FrmTempSave_List_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dgv_Load()
    End Sub

    Private Sub Dgv_Load()
        Try
            Dim Ds As New DataSet
            ' Each grid row stands for one unsaved document: the rows of 临时单据 that share 生成日期,
            ' 业务类型, 单位名称 and 仓库 collapse into one row, and 行数 counts them. For example, three
            ' stored lines with identical values in those four columns show as one row with 行数 3.
            CNsys.RunSql("select 生成日期,业务类型,单位名称,仓库,count(*) as 行数 from 临时单据 group by 生成日期,业务类型,单位名称,仓库 order by 生成日期", Ds)
            DGV.DataSource = Ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show("读取临时单据失败！" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub btnopen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnopen.Click
        If DGV.CurrentRow Is Nothing Then MessageBox.Show("请选择单据！") : Exit Sub
        ' Appending "" turns a DBNull cell into an empty string before the call. The grid is
        ' reloaded afterwards so the list shows whatever Look_TempSave_DJ left in 临时单据.
        Look_TempSave_DJ(DGV.CurrentRow.Cells("生成日期").Value & "", DGV.CurrentRow.Cells("业务类型").Value & "")
        Dgv_Load()
    End Sub

    Private Sub DGV_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        ' A header double-click has RowIndex -1 and is ignored. A data row reuses the open
        ' button's handler, so both paths go through the same selection check.
        If e.RowIndex >= 0 Then btnopen.PerformClick()
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
