Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.OffLineSale

Namespace My

    ' 以下事件可用于 MyApplication:
    ' Startup: 在应用程序启动时，但在创建启动窗体之前引发。
    Partial Friend Class MyApplication

        ''' <summary>
        ''' 软件启动：打开系统库读公司信息；断网检测；打开主库；/U 或升级标志时升级数据库；
        ''' 读系统设置；/S 软件升级(用设置中的升级地址和FTP登录)；登录（进入系统）。登录取消时不打开主窗口。
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' Any exception from these six calls shows the connection-failure message and sets
            ' e.Cancel, which ends startup before the startup form is created, so the later steps
            ' run only when all six succeed.
            Try
                DbSys_open()
                read_gsxx()
                If Mdl_断网销售.CHeck_Use_OfflineSale_Flag() Then Mdl_断网销售.Set_OffLine_Info(True)
                System_Default_init()
                Mdl_断网销售.Soft_Start()
                DbMain_open()
            Catch ex As Exception
                MessageBox.Show("连接数据库失败！" & vbCrLf & vbCrLf & ex.Message, "提示")
                e.Cancel = True : Exit Sub
            End Try
            ' The database upgrade runs after both databases are open and before Read_sysinfo, so
            ' the settings that follow are read from the upgraded tables.
            If Check_DbUpdate_Flag() Then
                DbUpdate_Main(LOC_Str_DbType)
                DbUpdate_Sys()
            End If
            Read_sysinfo()
            System_Init_Val()
            Read_Jqbh_Default_Info()
            Check_SoftUpdate_Flag()
            Dim Dlg As New frmenter("进入系统")
            ' Any result other than OK from the login dialog, including closing it, cancels
            ' startup and no main window opens.
            If Dlg.ShowDialog() <> DialogResult.OK Then
                e.Cancel = True : Exit Sub
            End If
        End Sub

    End Class
End Namespace
