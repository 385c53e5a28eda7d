' Lets the user edit the company's contact details, choose between an Access file and a SQL Server
' database, and pick this machine's number, then saves them. Load fills the boxes from global
' values and the stored database type, and locks the database and machine controls while the
' offline-sale flag is set. Save branches on that same flag. Offline, only the company fields are
' written, one key at a time. Online, the machine number is checked, a connection is tested if the
' type changed, the globals are updated and write_gsxx persists them. The radio buttons drive
' Dbtype_Chg, and Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx
Public Class FrmSet_gsxx

    '在本函数中指出 Check_Qx_Flag = False 时才可以绕过 权限检查 正常使用 软件
    Public Sub New(Optional ByVal Check_Qx_Flag As Boolean = True)

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化代码。
        SetIcon(Me)
        If Check_Qx_Flag Then
            ' If the "系统设置" right is missing, the form closes itself inside the constructor before
            ' the caller shows it.
            If Not Mdl_相关函数_员工.OC_Check_Ygqx("系统设置", True, "") Then

                Me.Close()

            Else

            End If

        Else

        End If

    End Sub

    Private Sub FrmSet_gsxx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        txtgsmc.Text = Mdl_全局变量.LOC_Str_gsmc
        txtlxr.Text = Mdl_全局变量.LOC_Str_gslxr
        txtdh.Text = Mdl_全局变量.LOC_Str_gsdh
        txtsj.Text = Mdl_全局变量.LOC_Str_gssj
        txtcz.Text = Mdl_全局变量.LOC_Str_gscz
        txthttp.Text = Mdl_全局变量.LOC_Str_gshttp
        txtemail.Text = Mdl_全局变量.LOC_Str_gse_mail
        txtkhh.Text = Mdl_全局变量.LOC_Str_gskhh
        txtzh.Text = Mdl_全局变量.LOC_Str_gszh
        txtsh.Text = Mdl_全局变量.LOC_Str_gssh
        txtdz.Text = Mdl_全局变量.LOC_Str_gsdz
        Dim S_dbtype, S_DbPath As String

        S_dbtype = ""
        S_DbPath = ""
        Dim S_SQLServerName As String = ""
        Dim S_SQLDBname As String = ""
        Dim S_SQLUsername As String = ""
        Dim S_SQLPassword As String = ""

        S_dbtype = Mdl_读系统表.Read_gsxx_simp_para("DbType")
        S_DbPath = Mdl_读系统表.Read_gsxx_simp_para("数据库路径")
        S_SQLServerName = Mdl_读系统表.Read_gsxx_simp_para("SQLServerName")
        S_SQLDBname = Mdl_读系统表.Read_gsxx_simp_para("SQLDBname")
        S_SQLUsername = Mdl_读系统表.Read_gsxx_simp_para("SQLUsername")
        S_SQLPassword = Mdl_读系统表.Read_gsxx_simp_para("SQLPassword")
        ' Under Option Compare Text, "Access" also matches; any other stored value, including an
        ' empty one, selects the SQL option.
        If S_dbtype = "access" Then
            optdbtype_MDB.Checked = True
        Else
            optdbtype_SQL.Checked = True

        End If
        cmbjqbh.Text = Mdl_全局变量.OC_Curr_jqbh

        '如果当前处于断网销售状态 就不可以改变数据库类型设置
        If OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag Then
            optdbtype_MDB.Enabled = False
            optdbtype_SQL.Enabled = False
            PanJQBH.Enabled = False
        End If
        ' Called directly because setting Checked raises CheckedChanged only when the value
        ' actually changes, so the setup buttons could otherwise stay in their designer state.
        Call Dbtype_Chg()
    End Sub
    ''' <summary>
    ''' Offline saving writes each company key straight to the system table and leaves the globals,
    ''' database type and machine number as they were.
    ''' </summary>
    Private Sub offline_State_Save()
        '现在当前处于断网销售状态 只允许 保存公司信息

        Call Mdl_读系统表.write_gsxx_simp_para("公司名称", txtgsmc.Text)
        Call Mdl_读系统表.write_gsxx_simp_para("公司地址", txtdz.Text)
        Call Mdl_读系统表.write_gsxx_simp_para("联系人", txtlxr.Text)
        Call Mdl_读系统表.write_gsxx_simp_para("电话", txtdh.Text)
        Call Mdl_读系统表.write_gsxx_simp_para("传真", txtcz.Text)
        Call Mdl_读系统表.write_gsxx_simp_para("手机", txtsj.Text)
        Call Mdl_读系统表.write_gsxx_simp_para("email", txtemail.Text)
        Call Mdl_读系统表.write_gsxx_simp_para("http", txthttp.Text)
        Call Mdl_读系统表.write_gsxx_simp_para("帐号", txtzh.Text)
        Call Mdl_读系统表.write_gsxx_simp_para("税号", txtsh.Text)
        Call Mdl_读系统表.write_gsxx_simp_para("开户行", txtkhh.Text)
        MessageBox.Show("保存完成！")
        ' Assigning DialogResult on a modal form closes it and returns OK to the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Link_State_Save()
        Dim S_dbtype, newdbtype As String

        ' Validation stops at the first failure and leaves the form open with nothing saved.
        If cmbjqbh.Text = "" Then
            MessageBox.Show("机器编号不可以为空，请先选择！")
            Exit Sub
        End If
        If Not Mdl_公共子程序.Check_Jqbh_Exist_Flag(cmbjqbh.Text) Then
            MessageBox.Show("机器编号:" & cmbjqbh.Text & " 不存在，需要重新选择当前机器的编号!")
            Exit Sub
        End If
        ' With the current type "access" and the SQL option chosen, newdbtype becomes
        ' "sqlserveroledb", so Test_Link runs against the SQL settings.
        S_dbtype = LOC_Str_DbType
        newdbtype = ""
        If optdbtype_MDB.Checked Then
            newdbtype = "access"
        Else
            newdbtype = "sqlserveroledb"
        End If

        ' No connection test runs when the type is unchanged, so plain company edits save even if
        ' the database is unreachable.
        If S_dbtype <> newdbtype Then
            If Not Test_Link(newdbtype) Then
                MessageBox.Show("数据库设置不正确，请先点击【设置】按钮进行设置！")
                Exit Sub
            End If

        End If
        ' The globals are set before write_gsxx, which is called with no arguments.
        LOC_Str_gsmc = txtgsmc.Text
        LOC_Str_gslxr = txtlxr.Text
        LOC_Str_gsdh = txtdh.Text
        LOC_Str_gssj = txtsj.Text
        LOC_Str_gscz = txtcz.Text
        LOC_Str_gshttp = txthttp.Text
        LOC_Str_gse_mail = txtemail.Text
        LOC_Str_gskhh = txtkhh.Text
        LOC_Str_gszh = txtzh.Text
        LOC_Str_gssh = txtsh.Text
        LOC_Str_gsdz = txtdz.Text
        OC_Curr_jqbh = cmbjqbh.Text

        LOC_Str_DbType = newdbtype

        ' A nonzero LOC_Int_first_run marks first use; it is reset and saved without the restart
        ' prompt, even if the type changed.
        If LOC_Int_first_run = 0 Then
            Call Mdl_读系统表.write_gsxx()
            ' After a type change, CNsys is closed and End stops the whole process, so
            ' Read_Jqbh_Default_Info and the OK result are never reached on that path.
            If S_dbtype <> LOC_Str_DbType Then
                MessageBox.Show("您已改变了当前的数据库类型，软件将自动退出，请重新进入软件！")
                CNsys.Close()
                End
            Else
                MessageBox.Show("保存完成！")
            End If

        Else
            LOC_Int_first_run = 0
            Call Mdl_读系统表.write_gsxx()
            MessageBox.Show("保存完成！")
        End If
        Read_Jqbh_Default_Info()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        If OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag Then

            Call offline_State_Save()
        Else

            Call Link_State_Save()
        End If

    End Sub
    ''' <summary>
    ''' Tests the connection using the global path and SQL credentials, not the values read into
    ''' locals in Load; any type other than "access" is treated as SQL Server.
    ''' </summary>
    Private Function Test_Link(ByVal New_DbType As String) As Boolean
        Select Case New_DbType
            Case "access"
                Return Mdl_公共子程序.Test_Link_Mdb(LOC_Str_dbpath & "\" & Mdl_全局常量.Main_Mdb_Filename)
            Case Else
                Return Mdl_公共子程序.Test_Link_SQL(LOC_Str_SQLServerName, LOC_Str_SQLDBname, LOC_Str_SQLUsername, LOC_Str_SQLPassword)
        End Select


    End Function


    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnset_mdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnset_mdb.Click
        ' IIf returns Object, hence CStr; the name of the currently selected type is passed on.
        Call Mdb_Db_Select(True, False, CStr(IIf(optdbtype_MDB.Checked, "access", "sqlserveroledb")))
    End Sub

    Private Sub btnset_sql_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnset_sql.Click
        Call SQL_Db_Select(CStr(IIf(optdbtype_MDB.Checked, "access", "sqlserveroledb")))
    End Sub

    ''' <summary>
    ''' Enter moves focus forward through tab-stop controls, into nested containers, wrapping at the
    ''' end.
    ''' </summary>
    Private Sub txtgsmc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtgsmc.KeyDown, txtlxr.KeyDown, txtsh.KeyDown, txtdz.KeyDown, txtkhh.KeyDown, txtzh.KeyDown, txtemail.KeyDown, txtcz.KeyDown, txthttp.KeyDown, txtdh.KeyDown, txtsj.KeyDown, optdbtype_MDB.KeyDown, optdbtype_SQL.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(DirectCast(sender, Control), True, True, True, True)
        End If

    End Sub

    Private Sub BtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHelp.Click
        Call Mdl_公共子程序.Show_Help("首次使用软件")
    End Sub

    ''' <summary>
    ''' The picked number is copied into the combo only when the dialog returns OK; it is checked
    ''' for existence later, on save.
    ''' </summary>
    Private Sub btnjqbh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnjqbh.Click
        Dim frm As FrmSet_Jqbh_default
        Dim Tstr = cmbjqbh.Text

        frm = New FrmSet_Jqbh_default

        If frm Is Nothing OrElse frm.IsDisposed Then
        Else
            If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                cmbjqbh.Text = frm.Get_jqbh

            End If
            frm.Dispose()

        End If
    End Sub
    ''' <summary>
    ''' Exactly one setup button is enabled for the checked option; if neither option is checked,
    ''' both buttons keep their state.
    ''' </summary>
    Private Sub Dbtype_Chg()
        If optdbtype_MDB.Checked Then
            btnset_mdb.Enabled = True
            btnset_sql.Enabled = False
        End If
        If optdbtype_SQL.Checked Then
            btnset_mdb.Enabled = False
            btnset_sql.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Switching options fires this twice, once per radio button, which is harmless because
    ''' Dbtype_Chg only sets Enabled.
    ''' </summary>
    Private Sub optdbtype_MDB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optdbtype_MDB.CheckedChanged, optdbtype_SQL.CheckedChanged
        Call Dbtype_Chg()
    End Sub

    Private Sub BtnOffLine_Set_Db_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Each help button opens the topic named by its string key.
    ''' </summary>
    Private Sub btnhelp_mdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnhelp_mdb.Click
        Call Mdl_公共子程序.Show_Help("mdb数据库")
    End Sub

    Private Sub btnhelp_sql_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnhelp_sql.Click
        Call Mdl_公共子程序.Show_Help("sql数据库")
    End Sub


End Class
