Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>
''' 从 默认机器信息 中选择本机的机器编号(公司信息 窗口使用)，选中的编号由 Get_jqbh 返回
''' </summary>
Public Class FrmSet_Jqbh_default
    ''' <summary>
    ''' Stays empty until OK succeeds with a row selected, and Get_jqbh returns it.
    ''' </summary>
    Private Ret_Jqbh As String = ""

    Public Sub New()
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Call MyProg.Mdl_公共子程序.SetIcon(Me)
    End Sub

    ''' <summary>
    ''' 选中的机器编号
    ''' </summary>
    Public ReadOnly Property Get_jqbh As String
        Get
            Return Ret_Jqbh
        End Get
    End Property

    Private Sub FrmSet_Jqbh_default_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Rdr As OleDbDataReader = Nothing
        Try
            Dim Dt As New DataTable
            ' RunSql hands back an open reader in Rdr, and Dt.Load reads it. Finally closes it
            ' even when loading fails.
            CNmain.RunSql("select [机器编号],[门店名称],[零售仓库],[批发仓库],[进货仓库] from [默认机器信息] order by [门店名称],[机器编号]", Rdr)
            Dt.Load(Rdr)
            DGV.DataSource = Dt
            ' Moves the current cell to this terminal's machine number, so pressing OK without
            ' clicking keeps it. Option Compare Text makes the match ignore case.
            For Each Row As DataGridViewRow In DGV.Rows
                If CStr(Row.Cells("机器编号").Value) = OC_Curr_jqbh Then
                    DGV.CurrentCell = Row.Cells("机器编号")
                    Exit For
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("读取机器信息失败！" & vbCrLf & ex.Message)
        Finally
            If Not IsNothing(Rdr) Then Rdr.Close()
        End Try
    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        ' CurrentRow is Nothing when the table is empty or failed to load, so OK never returns an
        ' empty selection.
        If DGV.CurrentRow Is Nothing Then
            MessageBox.Show("请先在表格中选择机器编号！" & vbCrLf & "如果没有，请先在 门店信息 中为门店增加机器。")
            Exit Sub
        End If
        Ret_Jqbh = OC_DbFiledVal_Ret_StrVal(DGV.CurrentRow.Cells("机器编号").Value)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub DGV_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        ' Header double-clicks have row index -1 and are ignored. btnok_Click does not read e, so
        ' Nothing is passed.
        If e.RowIndex >= 0 Then btnok_Click(sender, Nothing)
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
