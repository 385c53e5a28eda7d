Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal

''' <summary>
''' The Access side of the database connection: the folder that holds the main database
''' fzdb.mdb (新系统信息.数据库路径). It is a page of the settings window (frmset, 数据库设置) and the
''' dialog of 公司信息's 设置 button (Mdb_Db_Select). The connection is tested before anything is
''' kept. With Save_Flag False (from 公司信息) only LOC_Str_dbpath is set, and 公司信息 writes it
''' with its own 保存; with Save_Flag True the path and DbType=access are written to fzsys.mdb,
''' and a changed connection ends the program so it starts again on the new database.
''' </summary>
Public Class frmset_db_select_Mdb
    Public Save_Flag As Boolean = True
    Private Cur_DbType As String = ""

    Sub New(ByVal DbType As String)
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        Cur_DbType = DbType
    End Sub

    Private Sub frmset_db_select_Mdb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lbreadme.Text = "说明:选择主数据库文件 " & Main_Mdb_Filename & " 所在的文件夹，先测试连接成功后再保存。"
        TxtDbPath.Text = IIf(IsNothing(LOC_Str_dbpath) OrElse LOC_Str_dbpath = "", Application.StartupPath, LOC_Str_dbpath)
        lbstate.Text = "当前数据库类型:" & IIf(Cur_DbType = "access", "Access数据库", "SQL Server数据库") & vbCrLf & _
                       "当前数据库文件:" & Get_Mdb_PathFilename()
        If Not Me.TopLevel Then
            ' A page inside the settings window (frmset) has no border and no close button of its own.
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            btnclose.Visible = False
        End If
    End Sub

    ''' <summary>The folder without a trailing backslash, plus \fzdb.mdb.</summary>
    Private Function Get_Mdb_PathFilename() As String
        Return Get_Path() & "\" & Main_Mdb_Filename
    End Function
    Private Function Get_Path() As String
        Dim s As String = TxtDbPath.Text.Trim
        ' "D:\pos\" and "D:\pos" name the same folder; a drive root keeps its backslash out too.
        Do While s.Length > 1 AndAlso (s.EndsWith("\") OrElse s.EndsWith("/"))
            s = s.Substring(0, s.Length - 1)
        Loop
        Return s
    End Function

    Private Sub btnselect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselect.Click
        Dim Dlg As New FolderBrowserDialog
        Try
            Dlg.Description = "选择数据库文件 " & Main_Mdb_Filename & " 所在的文件夹"
            If System.IO.Directory.Exists(Get_Path()) Then Dlg.SelectedPath = Get_Path()
            If Dlg.ShowDialog(Me) = DialogResult.OK Then TxtDbPath.Text = Dlg.SelectedPath
        Finally
            Dlg.Dispose()
        End Try
    End Sub

    Private Function Check_Link(ByVal Prompt_Ok As Boolean) As Boolean
        If Get_Path() = "" Then
            MessageBox.Show("请先选择数据库文件所在的文件夹！", "提示")
            TxtDbPath.Focus()
            Return False
        End If
        If Not System.IO.File.Exists(Get_Mdb_PathFilename()) Then
            MessageBox.Show("文件夹 " & Get_Path() & " 里没有数据库文件 " & Main_Mdb_Filename & "，请重新选择！", "提示")
            TxtDbPath.Focus()
            Return False
        End If
        If Test_Link_Mdb(Get_Mdb_PathFilename()) = False Then
            MessageBox.Show("连接数据库失败！" & vbCrLf & Get_Mdb_PathFilename(), "失败", MessageBoxButtons.OK, MessageBoxIcon.Warning)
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
        Dim Old_DbType As String = LOC_Str_DbType
        Dim Old_Path As String = LOC_Str_dbpath
        LOC_Str_dbpath = Get_Path()
        If Save_Flag = False Then
            ' 公司信息 writes it with its own 保存.
            Me.DialogResult = DialogResult.OK
            Exit Sub
        End If
        LOC_Str_DbType = "access"
        If write_gsxx_simp_para("数据库路径", LOC_Str_dbpath) = False Then Exit Sub
        If write_gsxx_simp_para("DbType", LOC_Str_DbType) = False Then Exit Sub
        Sysrec_Add(Now, OC_Curr_Gh, "数据库设置:Access " & Get_Mdb_PathFilename())
        If Old_DbType <> LOC_Str_DbType OrElse Not String.Equals(Old_Path, LOC_Str_dbpath, StringComparison.OrdinalIgnoreCase) Then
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
End Class
