' Builds a member recharge/spend detail report for a date range and shows it in a grid that can be
' sorted, printed and configured. Find_sp queries the recharge table, the cash ledger, or both
' combined with UNION ALL, according to the two business check boxes. It then hands the reader to
' the shared CLass_Dgv helper, which fills Dt, appends a total row and binds DGV. Option Compare
' Text makes string comparisons in this file, such as the "所有门店" test, follow text comparison
' rules.
Option Compare Text
Imports System.Data.OleDb
Public Class frmhyxx_hycz_find
    Dim CLass_Dgv As New Class_SQLRD_DT_DGV 'ADD 

    'GC 参数
    Dim SqlStr As String
    Dim Dt As New DataTable

    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Call SetIcon(Me) 'ADD  2011 6.4
        ' The report permission check runs in the constructor, and a failing result closes the
        ' form immediately.
        If OC_Check_Ygqx("报表_会员充值明细表", True, "") = False Then
            Me.Close()
            Return
        End If

    End Sub

    '开始
    Private Sub me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The default range covers all of today, from 00:00:00 to 23:59:59.
        DTPrq1.Value = Get_CurToday_DateAndTime000000
        DTPrq2.Value = Get_CurToday_DateAndTime235959
        Fill_Yggh(cmbgh)
        Fill_StoreName(cmbStoreName, True, True, True)
    End Sub

    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        ' The second argument is the same form-and-grid name key used for T_table_Name in Find_sp.
        ' The header text carries the date range as the pickers currently display it.
        Dim PrnDgv As New frmprndgv(Me.DGV, Me.Name & "." & Me.DGV.Name, "会员充值消费明细", "起始时间:" & Me.DTPrq1.Text & vbCrLf & "终止时间:" & Me.DTPrq2.Text)

        If PrnDgv Is Nothing OrElse PrnDgv.IsDisposed Then
            Exit Sub
        End If

        PrnDgv.ShowDialog()
        PrnDgv.Dispose()

    End Sub
    Private Sub BtnFind_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Find_sp()
    End Sub

    Sub Find_sp()
        Dim Dr As OleDbDataReader = Nothing
        Dim SumCols() As String = {"金额"}
        Dim SumColText As String = "会员卡号"
        Dim Sqlstr_hycz As String = ""

        Me.Cursor = Cursors.WaitCursor
        Try
            '''先往会员充值记录表 找
            SqlStr = "select 日期,单据编号,会员卡号,金额,结余,经手人,制单人,门店名称,机器编号,备注 from 会员充值记录表"
            '............Create SQL Sentence............................
            SqlStr &= " where [日期] between ###" & Me.DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & Me.DTPrq2.Value.ToString(OC_format_DateTime) & "###"
            ' Each filter is added only when its box is non-empty. Single quotes are doubled so
            ' the typed text stays inside the SQL literal.
            If Txtdjbh.Text <> "" Then SqlStr &= " and [单据编号] like '%" & Me.Txtdjbh.Text.Replace("'", "''") & "%'"
            If cmbgh.Text <> "" Then SqlStr &= " and 经手人 ='" & Me.cmbgh.Text.Replace("'", "''") & "'"
            ' "所有门店" counts as no store filter, the same as an empty box.
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then SqlStr &= " and 门店名称 ='" & Me.cmbStoreName.Text.Replace("'", "''") & "'"
            If txthykh.Text <> "" Then
                SqlStr &= " and 会员卡号 ='" & Me.txthykh.Text.Replace("'", "''") & "'"
            Else
                ' With no card number entered, only rows that have a non-empty card number are
                ' kept.
                SqlStr &= " and 会员卡号 <> ''"
            End If
            If chkonly_zs.Checked = True Then
                SqlStr &= " and 备注 like '%充值赠送%'"
            End If

            '---------------------------先往 出入金记录表 找消费的
            Sqlstr_hycz = ""
            ' This select must match the recharge select column for column, because UNION ALL
            ' pairs columns by position: there are 10 in each. Amounts are negated so spending
            ' shows as negative; for example, a ledger amount of 50 appears as -50. 结余 is fixed at
            ' 0, and 工号 fills both staff columns.
            Sqlstr_hycz = "select 日期,单据类型_单据编号 as 单据编号,会员卡号,金额 * -1 as 金额,0 as 结余,工号,工号 as 制单人,门店名称,机器编号,备注 from 出入金记录"

            Sqlstr_hycz &= " where [日期] between ###" & Me.DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & Me.DTPrq2.Value.ToString(OC_format_DateTime) & "###"

            If Txtdjbh.Text <> "" Then Sqlstr_hycz &= " and [单据类型_单据编号] like '%" & Me.Txtdjbh.Text.Replace("'", "''") & "%'"
            If cmbgh.Text <> "" Then Sqlstr_hycz &= " and 工号 ='" & Me.cmbgh.Text.Replace("'", "''") & "'"
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then Sqlstr_hycz &= " and 门店名称 ='" & Me.cmbStoreName.Text.Replace("'", "''") & "'"
            If txthykh.Text <> "" Then
                Sqlstr_hycz &= " and 会员卡号 ='" & Me.txthykh.Text.Replace("'", "''") & "'"
            Else
                Sqlstr_hycz &= " and 会员卡号 <> ''"
            End If

            ' Rows whose type equals YwDj_Type.Hycz are left out of the ledger half, so that type
            ' comes only from the recharge table.
            Sqlstr_hycz &= " and 单据类型 <> '" & YwDj_Type.Hycz & "'" '与充值记录合并时要看这个条件
            '---检查是否同时为false:
            If chkyw_cz.Checked = False And chkyw_crj.Checked = False Then
                MessageBox.Show("请至少选择一种统计的业务！")
                ' Exiting here still runs the Finally block, which restores the cursor.
                Exit Sub
            End If
            ' --------合并字符串和一起查询
            If chkyw_cz.Checked = True And chkyw_crj.Checked = True Then
                SqlStr = "(" & SqlStr & ") union all (" & Sqlstr_hycz & ") "
            ElseIf chkyw_cz.Checked = True Then
                SqlStr = SqlStr
            ElseIf chkyw_crj.Checked = True Then
                SqlStr = Sqlstr_hycz
            End If


            ' The ordering is added after any union, so it sorts the combined rows.
            SqlStr &= " order by 日期 desc"
            '............Create SQL Sentence End.....................

            Dim txtx As String = "软件正在处理，请稍等。。。"
            Prompt_Proc_Disp(txtx)

            CNmain.RunSql(SqlStr.ToString, Dr)

            ' A fresh table for each search stops rows from earlier searches from carrying over.
            Dt = New DataTable

            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = Dr
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = SumColText
            CLass_Dgv.T_Sumcol_hjcols = SumCols
            CLass_Dgv.T_Add_NO = True '.....................若不含自增序号，此处设置为 False
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Me.Name & "." & Me.DGV.Name

            ' The order matters: fill the table from the reader, then append the 金额 total row
            ' labelled in the 会员卡号 column, then bind the grid.
            CLass_Dgv.OC_SQLreader_fill_DT()
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")

            CLass_Dgv.OC_Dt_To_Dgv()

        Catch ex As Exception
            MsgBox("查找 会员充值记录表 出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Dr stays Nothing if the exception happened before RunSql, so it is closed only when
            ' set.
            If Not IsNothing(Dr) Then Dr.Close()
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try

    End Sub

    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        ' Sorting is left to the helper, which holds the table bound to the grid.
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub BtnDgvSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click
        Dim DgvSetMenu As New frmDgvMenu(Me, DGV, "", Nothing, Nothing)
        ' The settings menu opens at the current mouse position.
        DgvSetMenu.Left = System.Windows.Forms.Control.MousePosition.X
        DgvSetMenu.Top = System.Windows.Forms.Control.MousePosition.Y
        DgvSetMenu.ShowDialog()
        DgvSetMenu.Dispose()
    End Sub

  
End Class
