Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal

''' <summary>
''' The SQL Server side of the database connection: server, database, login and password
''' (新系统信息 SQLServerName, SQLDBname, SQLUsername, SQLPassword). Like frmset_db_select_Mdb it is a
''' page of the settings window and the dialog of 公司信息's 设置 button (SQL_Db_Select). The
''' connection is tested first (Test_Link_SQL). With Save_Flag False only the LOC_Str_SQL* values
''' are set for 公司信息 to write; with Save_Flag True they are written with DbType=sqlserveroledb,
''' and a changed connection ends the program so it starts again on the new database.
''' </summary>
Public Class frmSet_db_select_SQL
    Public Save_Flag As Boolean = True
    Private Cur_DbType As String = ""

    Sub New(ByVal DbType As String)
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        Cur_DbType = DbType
    End Sub

    Private Sub frmSet_db_select_SQL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lbreadme.Text = "说明:填写SQL Server服务器的地址、数据库名称和登录信息，先测试连接成功后再保存。"
        TxtSQLServerName.Text = LOC_Str_SQLServerName
        TxtSQLDBname.Text = LOC_Str_SQLDBname
        TxtSQLUsername.Text = LOC_Str_SQLUsername
        TxtSQLPassword.Text = LOC_Str_SQLPassword
        lbstate.Text = "当前数据库类型:" & IIf(Cur_DbType = "access", "Access数据库", "SQL Server数据库")
        If Not Me.TopLevel Then
            ' A page inside the settings window (frmset) has no border and no close button of its own.
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            btnclose.Visible = False
        End If
    End Sub

    Private Function Check_Link(ByVal Prompt_Ok As Boolean) As Boolean
        If Test_Link_SQL(TxtSQLServerName.Text.Trim, TxtSQLDBname.Text.Trim, TxtSQLUsername.Text.Trim, TxtSQLPassword.Text) = False Then
            MessageBox.Show("SQL数据库连接失败！", "失败", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        If Prompt_Ok Then MessageBox.Show("连接成功！", "成功", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return True
    End Function

    Private Sub btntest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btntest.Click
        Check_Link(True)
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If Check_Link(False) = False Then Exit Sub
        Dim Changed As Boolean = (LOC_Str_DbType <> "sqlserveroledb") OrElse LOC_Str_SQLServerName <> TxtSQLServerName.Text.Trim _
                                 OrElse LOC_Str_SQLDBname <> TxtSQLDBname.Text.Trim OrElse LOC_Str_SQLUsername <> TxtSQLUsername.Text.Trim _
                                 OrElse LOC_Str_SQLPassword <> TxtSQLPassword.Text
        LOC_Str_SQLServerName = TxtSQLServerName.Text.Trim
        LOC_Str_SQLDBname = TxtSQLDBname.Text.Trim
        LOC_Str_SQLUsername = TxtSQLUsername.Text.Trim
        LOC_Str_SQLPassword = TxtSQLPassword.Text
        If Save_Flag = False Then
            ' 公司信息 writes them with its own 保存.
            Me.DialogResult = DialogResult.OK
            Exit Sub
        End If
        LOC_Str_DbType = "sqlserveroledb"
        If write_gsxx_simp_para("SQLServerName", LOC_Str_SQLServerName) = False Then Exit Sub
        If write_gsxx_simp_para("SQLDBname", LOC_Str_SQLDBname) = False Then Exit Sub
        If write_gsxx_simp_para("SQLUsername", LOC_Str_SQLUsername) = False Then Exit Sub
        If write_gsxx_simp_para("SQLPassword", LOC_Str_SQLPassword) = False Then Exit Sub
        If write_gsxx_simp_para("DbType", LOC_Str_DbType) = False Then Exit Sub
        Sysrec_Add(Now, OC_Curr_Gh, "数据库设置:SQL Server " & LOC_Str_SQLServerName & "," & LOC_Str_SQLDBname)
        If Changed Then
            MessageBox.Show("您已改变了当前的数据库，软件将自动退出，请重新进入软件！", "提示")
            CNmain.Close()
            CNsys.Close()
            End
        End If
        MessageBox.Show("保存完成！", "提示")
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSQLServerName.KeyDown, TxtSQLDBname.KeyDown, TxtSQLUsername.KeyDown, TxtSQLPassword.KeyDown
        If e.KeyCode = Keys.Enter Then Me.SelectNextControl(DirectCast(sender, Control), True, True, True, True)
    End Sub
End Class
