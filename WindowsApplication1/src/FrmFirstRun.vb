Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal

''' <summary>
''' Quick setup (快速设置 on the main window, and the last step of the old-version import FrmSet_In_old_mdb):
''' company name, this till's number with its store and default retail, wholesale and purchase
''' warehouses (默认机器信息), and the cost method. A store or warehouse typed in that does not
''' exist yet is added. With Close_Exit_System_Flag set (after the import) saving ends the program,
''' which must be entered again.
''' </summary>
Public Class FrmFirstRun
    ''' <summary>
    ''' The caller sets this before showing the form. When it is True, a successful save closes both
    ''' connections and ends the process with End.
    ''' </summary>
    Public Close_Exit_System_Flag As Boolean = False

    Sub New()
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
    End Sub

    Private Sub FrmFirstRun_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            txtgsmc.Text = LOC_Str_gsmc
            ' Fill_Cmb reads a column named 名称, so the till query aliases 机器编号 to that name.
            Fill_Cmb(cmbjqbh, "select 机器编号 as 名称 from 默认机器信息 order by 机器编号")
            Fill_Cmb(cmbstorename, "select 名称 from 门店信息 order by 顺序,名称")
            Fill_Cmb(cmbck_ls, "select 名称 from 仓库信息 order by 顺序,名称")
            Fill_Cmb(cmbck_pf, "select 名称 from 仓库信息 order by 顺序,名称")
            Fill_Cmb(cmbck_jh, "select 名称 from 仓库信息 order by 顺序,名称")
            cmbcbhs.Items.Clear()
            cmbcbhs.Items.AddRange(New String() {"移动加权", "进货价", "最后进货价"})
            ' An empty cost method falls back to 移动加权, and an empty current till number falls back
            ' to "01".
            cmbcbhs.Text = IIf(LOA_Str_cbhs = "", "移动加权", LOA_Str_cbhs)
            cmbjqbh.Text = IIf(OC_Curr_jqbh = "", "01", OC_Curr_jqbh)
            ' This runs after the lists are filled, so an unknown till can default its store to
            ' the first listed store.
            Show_Jqbh_Info(cmbjqbh.Text)
        Catch ex As Exception
            MessageBox.Show("读取设置信息失败！" & vbCrLf & ex.Message, "提示")
        End Try
    End Sub

    ''' <summary>
    ''' Blank and duplicate names are skipped. There is no Catch, so a query error reaches the
    ''' caller's handler after the reader is closed.
    ''' </summary>
    Private Sub Fill_Cmb(ByVal Cmb As ComboBox, ByVal Sql As String)
        Dim Dr As OleDbDataReader = Nothing
        Cmb.Items.Clear()
        Try
            CNmain.RunSql(Sql, Dr)
            While Dr.Read
                Dim s As String = OC_DbFiledVal_Ret_StrVal(Dr("名称"))
                If s <> "" AndAlso Not Cmb.Items.Contains(s) Then Cmb.Items.Add(s)
            End While
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
    End Sub

    ''' <summary>Shows the store and warehouses stored for a till number.</summary>
    Private Sub Show_Jqbh_Info(ByVal Jqbh As String)
        Dim Dr As OleDbDataReader = Nothing
        Try
            CNmain.RunSql("select * from 默认机器信息 where 机器编号='" & Replace(Jqbh, "'", "''") & "'", Dr)
            If Dr.Read Then
                cmbstorename.Text = OC_DbFiledVal_Ret_StrVal(Dr("门店名称"))
                cmbck_ls.Text = OC_DbFiledVal_Ret_StrVal(Dr("零售仓库"))
                cmbck_pf.Text = OC_DbFiledVal_Ret_StrVal(Dr("批发仓库"))
                cmbck_jh.Text = OC_DbFiledVal_Ret_StrVal(Dr("进货仓库"))
            ElseIf cmbstorename.Items.Count > 0 Then
                cmbstorename.Text = cmbstorename.Items(0).ToString
            End If
        Catch ex As Exception
            MessageBox.Show("读取机器的默认信息出错！" & vbCrLf & ex.Message, "提示")
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Only picking from the list reloads the till's defaults; typing a new number does not.
    ''' </summary>
    Private Sub cmbjqbh_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbjqbh.SelectedIndexChanged
        Show_Jqbh_Info(cmbjqbh.Text)
    End Sub

    Private Function Check_Val() As Boolean
        ' Trimmed text is written back into the controls, so the later inserts and updates use the
        ' trimmed values.
        txtgsmc.Text = txtgsmc.Text.Trim
        For Each c As ComboBox In New ComboBox() {cmbjqbh, cmbstorename, cmbck_ls, cmbck_pf, cmbck_jh}
            c.Text = c.Text.Trim
        Next
        If cmbjqbh.Text = "" Then
            MessageBox.Show("机器编号不可以为空！", "提示") : cmbjqbh.Focus() : Return False
        End If
        If cmbstorename.Text = "" Then
            MessageBox.Show("门店名称不可以为空！", "提示") : cmbstorename.Focus() : Return False
        End If
        ' Warehouses are checked together, so no single box is given focus.
        If cmbck_ls.Text = "" Or cmbck_pf.Text = "" Or cmbck_jh.Text = "" Then
            MessageBox.Show("默认仓库不可以为空！", "提示") : Return False
        End If
        If cmbcbhs.Text = "" Then cmbcbhs.Text = "移动加权"
        Return True
    End Function

    ''' <summary>Runs the select; True when it returns a row.</summary>
    Private Function Have_Row(ByVal Sql As String) As Boolean
        Dim Dr As OleDbDataReader = Nothing
        Try
            CNmain.RunSql(Sql, Dr)
            ' HasRows is read before Finally closes the reader, so the result does not depend on
            ' the closed reader.
            Return Dr.HasRows
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
    End Function

    ''' <summary>
    ''' Single quotes are doubled and the value wrapped in quotes, so a'b becomes 'a''b'.
    ''' </summary>
    Private Function Sql_Txt(ByVal s As String) As String
        Return "'" & Replace(s, "'", "''") & "'"
    End Function

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If Check_Val() = False Then Exit Sub
        ' The cost method is changed first: changing it recalculates every cost price (as 其它业务
        ' 设置 does), and answering No keeps the old one and saves nothing.
        If LOA_Str_cbhs <> cmbcbhs.Text Then
            If MessageBox.Show("您更新了成本核算方式，您确认吗？" & vbCrLf & "注:更新后所有商品的成本单价会重新计算，并影响以后发生的利润", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
            Dim Old_cbhs As String = LOA_Str_cbhs
            LOA_Str_cbhs = cmbcbhs.Text
            Dim Cls As New Class_SP
            ' If the recalculation reports failure, the global cost method is restored and nothing
            ' else is saved. The setting is written only after success, and this step lies outside
            ' the transaction below, so it is not rolled back if the later save fails.
            If Cls.SP_Chg_CBJ_Cbhs() = False Then
                LOA_Str_cbhs = Old_cbhs
                Exit Sub
            End If
            write_sysinfo_simp_para("成本核算", LOA_Str_cbhs)
        End If
        Me.Cursor = Cursors.WaitCursor
        ' One transaction covers the store, warehouse and till rows, so a failure in any statement
        ' rolls back all of them.
        CNmain.BeginTransaction()
        Try
            Dim Store As String = cmbstorename.Text
            If Not Have_Row("select 名称 from 门店信息 where 名称=" & Sql_Txt(Store)) Then
                ' A new store takes the till number as its 编号 and sort order 99, which places it
                ' after stores with lower orders.
                CNmain.RunSql("insert into 门店信息 (名称,编号,顺序) values (" & Sql_Txt(Store) & "," & Sql_Txt(cmbjqbh.Text) & ",99)")
            End If
            For Each Ck As String In New String() {cmbck_ls.Text, cmbck_pf.Text, cmbck_jh.Text}
                If Not Have_Row("select 名称 from 仓库信息 where 名称=" & Sql_Txt(Ck)) Then
                    ' A new warehouse is attached to the chosen store. Warehouses that already
                    ' exist are left unchanged.
                    CNmain.RunSql("insert into 仓库信息 (名称,门店名称,顺序) values (" & Sql_Txt(Ck) & "," & Sql_Txt(Store) & ",99)")
                End If
            Next
            Dim n As Integer = 0
            ' n receives the affected row count. A count below 1 means this till has no row yet,
            ' so it is inserted instead, which makes the pair act as an upsert.
            CNmain.RunSql("update 默认机器信息 set 门店名称=" & Sql_Txt(Store) & ",零售仓库=" & Sql_Txt(cmbck_ls.Text) & _
                          ",批发仓库=" & Sql_Txt(cmbck_pf.Text) & ",进货仓库=" & Sql_Txt(cmbck_jh.Text) & _
                          " where 机器编号=" & Sql_Txt(cmbjqbh.Text), n)
            If n < 1 Then
                CNmain.RunSql("insert into 默认机器信息 (机器编号,门店名称,零售仓库,批发仓库,进货仓库) values (" & Sql_Txt(cmbjqbh.Text) & "," & _
                              Sql_Txt(Store) & "," & Sql_Txt(cmbck_ls.Text) & "," & Sql_Txt(cmbck_pf.Text) & "," & Sql_Txt(cmbck_jh.Text) & ")")
            End If
            CNmain.Commit()
        Catch ex As Exception
            CNmain.Rollback()
            Me.Cursor = Cursors.Default
            MessageBox.Show("保存失败！" & vbCrLf & ex.Message, "提示")
            Exit Sub
        End Try
        ' Globals and the company and till settings change only after the commit, so a failed save
        ' leaves them as they were.
        LOC_Str_gsmc = txtgsmc.Text
        OC_Curr_jqbh = cmbjqbh.Text
        write_gsxx_simp_para("公司名称", LOC_Str_gsmc)
        write_gsxx_simp_para("机器编号", OC_Curr_jqbh)
        ' The till defaults and the cached store and warehouse values are reloaded so the rest of
        ' the program sees the new settings.
        Read_Jqbh_Default_Info()
        SysVal_read("门店名称")
        SysVal_read("仓库")
        Sysrec_Add(Now, OC_Curr_Gh, "快速设置")
        Me.Cursor = Cursors.Default
        If Close_Exit_System_Flag Then
            MessageBox.Show("设置完成，软件将自动退出，请重新进入软件！", "提示")
            Close_Window_Prompt_Flag = False
            ' End stops the process at once without the usual form closing sequence, which is why
            ' both connections are closed explicitly first.
            CNmain.Close()
            CNsys.Close()
            End
        End If
        MessageBox.Show("保存完成！", "提示")
        ' Setting DialogResult closes the modal form and reports success to the caller.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
