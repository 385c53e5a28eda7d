Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>
''' 录入机器编号和它默认的零售、批发、进货仓库(门店信息 窗口增加、更改机器时使用)
''' </summary>
Public Class Frmlb_jqbh

    Public Sub New()
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Call MyProg.Mdl_公共子程序.SetIcon(Me)
    End Sub

    ''' <summary>
    ''' 三个仓库框中列出门店的仓库("所有门店"列出所有仓库)
    ''' </summary>
    Public Sub Fill_Ck(ByVal StoreName As String)
        Dim Rdr As OleDbDataReader = Nothing
        ' All three lists are cleared and filled from the same query, so they hold the same names
        ' in the same order.
        cmbls.Items.Clear() : cmbpf.Items.Clear() : cmbjh.Items.Clear()
        Try
            Dim Sql As String = "select [名称] from [仓库信息]"
            ' An empty name or "所有门店" leaves out the where clause and lists every warehouse;
            ' single quotes are doubled so a name with an apostrophe stays inside the literal.
            If StoreName <> "" And StoreName <> "所有门店" Then Sql &= " where [门店名称]='" & Replace(StoreName, "'", "''") & "'"
            Sql &= " order by [顺序],[名称]"
            CNmain.RunSql(Sql, Rdr)
            While Rdr.Read
                Dim Mc As String = OC_DbFiledVal_Ret_StrVal(Rdr("名称"))
                cmbls.Items.Add(Mc) : cmbpf.Items.Add(Mc) : cmbjh.Items.Add(Mc)
            End While
        Catch ex As Exception
            MessageBox.Show("读取仓库信息失败！" & vbCrLf & ex.Message)
        Finally
            ' Rdr stays Nothing if RunSql throws, which is why it is tested before closing.
            If Not IsNothing(Rdr) Then Rdr.Close()
        End Try
        ' Index 0 makes the first warehouse, ordered by 顺序 then 名称, the default for all three
        ' roles.
        If cmbls.Items.Count > 0 Then
            cmbls.SelectedIndex = 0 : cmbpf.SelectedIndex = 0 : cmbjh.SelectedIndex = 0
        End If
    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        TxtJqbh.Text = TxtJqbh.Text.Trim
        ' Checks run in order, and the first empty field gets the message and focus.
        If TxtJqbh.Text = "" Then MessageBox.Show("请录入机器编号！") : TxtJqbh.Focus() : Exit Sub
        If cmbls.Text = "" Then MessageBox.Show("请选择零售仓库！") : cmbls.Focus() : Exit Sub
        If cmbpf.Text = "" Then MessageBox.Show("请选择批发仓库！") : cmbpf.Focus() : Exit Sub
        If cmbjh.Text = "" Then MessageBox.Show("请选择进货仓库！") : cmbjh.Focus() : Exit Sub
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
