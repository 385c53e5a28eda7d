Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyRunTimes
Imports WindowsApplication1.MyVal

Public Class frmset_runsql
    ''' <summary>
    ''' Runs the typed SQL on the selected connection. Commands starting with "select " go through a
    ''' data reader into a new report form; all others run with no result and a confirmation is
    ''' shown. Any exception from logging or execution is caught and its message is displayed.
    ''' </summary>
    Private Sub Btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnok.Click


        ' With neither option checked there is no target connection, so it stops before anything
        ' is logged.
        If optmain.Checked = False And optsys.Checked = False Then
            MessageBox.Show("请先选择一个执行对象！")
            Exit Sub
        End If
        If txtsql.Text.Trim() = "" Then
            MessageBox.Show("请先录入sql命令！")
            Exit Sub
        End If
        Try
            ' Trimming first lets leading spaces still match the "select " prefix; the trimmed
            ' text is also written back to the box.
            txtsql.Text = txtsql.Text.Trim()
            ' The command is logged with the time and OC_Curr_Gh before it runs, with single
            ' quotes doubled, so a command that fails is still recorded.
            Sysrec_Add(Now, OC_Curr_Gh, txtsql.Text.Replace("'", "''").Replace("""", """"))

            ' Only "select" followed by a space counts, in any case. For example, "SELECT * from
            ' t" matches, but "select\t*" with a tab takes the non-query branch.
            If txtsql.Text.ToLower.StartsWith("select ") Then


                Dim rd As OleDbDataReader = Nothing
                If optmain.Checked = True Then
                    CNmain.RunSql(txtsql.Text, rd)
                Else
                    CNsys.RunSql(txtsql.Text, rd)
                End If
                Dim frm As New frmFrom_Report
                frm.Show()
                frm.Disp_SQL_Ret_Sqlrd(rd)
            Else

                If optmain.Checked = True Then
                    CNmain.RunSql(txtsql.Text)
                Else
                    CNsys.RunSql(txtsql.Text)
                End If
                ' Reached only when RunSql did not throw.
                MessageBox.Show("执行命令已完成！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("执行命令失败！" & Chr(13) & Chr(10) & ex.Message, "失败", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Public Sub New()
        InitializeComponent()
        SetIcon(Me)
    End Sub

    ''' <summary>
    ''' Reads 商品_颜色 sorted by 商品编号 then id and collapses each run of equal 商品编号 into one 商品_颜色副本
    ''' row, joining colours with "|" in id order. For example, rows (A,red),(A,blue),(B,red) give
    ''' A→"red|blue" and B→"red".
    ''' </summary>
    Public Function old_ver_sp_ysz() As Boolean
        Dim Cn As New MyDB
        Dim strmdb As String = "E:\客户数据\202408\示例销售系统\obmevo\obmevo.mdb"
        Try
            Cn.OpenDb("access", strmdb, "", Mdb_Pass, "")

            ' nnni is the index of the last filled slot; -1 means no group exists yet, so the
            ' first row always starts one.
            Dim nnni As Integer = -1
            Dim shps() As String = Nothing
            Dim yanses() As String = Nothing
            Dim rd As OleDbDataReader = Nothing
            With Cn
                .RunSql("select * from 商品_颜色 order by 商品编号,id", rd)

                Do While rd.Read
                    Dim fnd As Boolean = False
                    If nnni = -1 Then
                        fnd = False
                    Else
                        ' Only the latest group is compared, which works because the query sorts
                        ' by 商品编号. Option Compare Text makes this match case-insensitive.
                        If rd("商品编号") = shps(nnni) Then
                            fnd = True
                        Else
                            fnd = False
                        End If
                    End If
                    If fnd = False Then
                        nnni += 1
                        ' Both arrays grow by one slot together, so index nnni pairs a 商品编号 with
                        ' its joined values.
                        ReDim Preserve shps(nnni)
                        ReDim Preserve yanses(nnni)
                        shps(nnni) = rd("商品编号")
                        yanses(nnni) = rd("颜色")

                    Else
                        yanses(nnni) &= "|" & rd("颜色")
                    End If
                Loop
            End With
            ' With no rows, nnni stays -1 and no inserts run.
            For iii = 0 To nnni
                Cn.RunSql("insert into 商品_颜色副本(商品编号,颜色) values ('" & Replace(shps(iii), "'", "''") & "','" & Replace(yanses(iii), "'", "''") & "')")
            Next
            MessageBox.Show("ok")
            Return True
        Catch ex As Exception
            ' Any failure, including one during the inserts, shows this message and returns False;
            ' rows already inserted remain.
            MessageBox.Show("文件: " & strmdb & " 打开失败，请检测是否存在此文件: " & Chr(13) & Chr(10) & Sys_Mdb_PathFilename, "错误", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Same grouping as old_ver_sp_ysz, applied to 商品_尺码 sizes into 商品_尺码副本.
    ''' </summary>
    Public Function old_ver_sp_cmz() As Boolean
        Dim Cn As New MyDB
        Dim strmdb As String = "E:\客户数据\202408\示例销售系统\obmevo\obmevo.mdb"
        Try
            Cn.OpenDb("access", strmdb, "", Mdb_Pass, "")

            Dim nnni As Integer = -1
            Dim shps() As String = Nothing
            Dim yanses() As String = Nothing
            Dim rd As OleDbDataReader = Nothing
            With Cn
                .RunSql("select * from 商品_尺码 order by 商品编号,id", rd)

                Do While rd.Read
                    Dim fnd As Boolean = False
                    If nnni = -1 Then
                        fnd = False
                    Else
                        If rd("商品编号") = shps(nnni) Then
                            fnd = True
                        Else
                            fnd = False
                        End If
                    End If
                    If fnd = False Then
                        nnni += 1
                        ReDim Preserve shps(nnni)
                        ReDim Preserve yanses(nnni)
                        shps(nnni) = rd("商品编号")
                        yanses(nnni) = rd("尺码")

                    Else
                        yanses(nnni) &= "|" & rd("尺码")
                    End If
                Loop
            End With
            For iii = 0 To nnni
                Cn.RunSql("insert into 商品_尺码副本(商品编号,尺码) values ('" & Replace(shps(iii), "'", "''") & "','" & Replace(yanses(iii), "'", "''") & "')")
            Next
            MessageBox.Show("ok")
            Return True
        Catch ex As Exception
            MessageBox.Show("文件: " & strmdb & " 打开失败，请检测是否存在此文件: " & Chr(13) & Chr(10) & Sys_Mdb_PathFilename, "错误", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Runs the colour merge, then the size merge; the second runs whatever the first returns.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        old_ver_sp_ysz()
        old_ver_sp_cmz()
    End Sub
End Class
