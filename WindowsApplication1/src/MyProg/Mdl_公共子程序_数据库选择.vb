Option Compare Text

Namespace MyProg
    Partial Module Mdl_公共子程序

#Region "选择数据库连接(K6)"
        ''' <summary>
        ''' Opens the Access database page (frmset_db_select_Mdb) for 公司信息's 设置 button.
        ''' </summary>
        ''' <param name="Dialog_Flag">True shows it as a dialog, False as a plain window.</param>
        ''' <param name="Save_Flag">True writes the choice to fzsys.mdb at once; False only sets
        ''' LOC_Str_dbpath, which the caller writes with its own 保存.</param>
        ''' <param name="DbType">The type chosen on the caller ("access" or "sqlserveroledb").</param>
        Public Sub Mdb_Db_Select(ByVal Dialog_Flag As Boolean, ByVal Save_Flag As Boolean, ByVal DbType As String)
            Dim Frm As New frmset_db_select_Mdb(DbType)
            Frm.Save_Flag = Save_Flag
            If Dialog_Flag Then
                Frm.ShowDialog()
                Frm.Dispose()
            Else
                Frm.Show()
            End If
        End Sub

        ''' <summary>
        ''' Opens the SQL Server page (frmSet_db_select_SQL) as a dialog for 公司信息's 设置 button.
        ''' Only the LOC_Str_SQL* values are set; 公司信息 writes them with its own 保存.
        ''' </summary>
        Public Sub SQL_Db_Select(ByVal DbType As String)
            Dim Frm As New frmSet_db_select_SQL(DbType)
            Frm.Save_Flag = False
            Frm.ShowDialog()
            Frm.Dispose()
        End Sub
#End Region

    End Module
End Namespace
