Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

''' <summary>
''' 撤消使用积分：列出会员还没有撤消过的【使用积分】记录，选中一条后把这些积分加回会员。
''' 撤消记录的备注写成 "撤消:" 加原记录的日期，据此一条使用记录只能撤消一次。
''' </summary>
Public Class frmhyxx_jf_canceluse
    ''' <summary>
    ''' Lists a member's UseJf point entries that have not yet been reversed, and lets the user
    ''' reverse one, crediting its points back through Jf_Add_Dec as a CancelUseJf entry. A reversal
    ''' is tied to its use entry only by its remark, which is Cancel_Mark followed by the use date
    ''' in OC_format_DateTime. Load_Use_List collects those remarks and leaves matching use entries
    ''' out of the grid, so a reversed entry disappears. Get_Hyxx fills the name, balance and grid,
    ''' and runs again after each reversal when the form stays open.
    ''' </summary>
    Private HY As New Class_hy
    Private Just_close_Flag As Boolean = False
    ''' <summary>
    ''' Changing this prefix or OC_format_DateTime stops earlier reversals from matching their use
    ''' entries, which would then show as reversible again.
    ''' </summary>
    Private Const Cancel_Mark As String = "撤消:"

    Public Sub New(ByVal Just_close_Flag As Boolean)
        InitializeComponent()
        SetIcon(Me)
        If Not OC_Check_Ygqx("管理会员积分", True, "") Then
            Me.Close()
            Exit Sub
        End If
        Me.Just_close_Flag = Just_close_Flag
    End Sub

    Private Sub frmhyxx_jf_canceluse_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Runs on Shown, so a card number already in the box when the form appears gets loaded.
        If txthykh.Text <> "" Then Get_Hyxx()
    End Sub

    Public Function Get_Hyxx() As Boolean
        TxTxm.Text = ""
        txtkyjf.Text = ""
        DGV.DataSource = Nothing
        If txthykh.Text = "" Then Return False
        If Not HY.is_Exist_hykh(txthykh.Text) Then
            MessageBox.Show("会员卡号不存在，请检查！", "提示")
            Return False
        End If
        TxTxm.Text = HY.HY_Read_xm(txthykh.Text)
        Dim Dec_jf As Decimal = HY.HY_Read_jf_kyuse(txthykh.Text)
        ' An unreadable balance does not stop the lookup here; the box stays empty and the list
        ' still loads.
        If Dec_jf <> Con_NotVal Then txtkyjf.Text = Dec_jf.ToString(OC_format_Num)
        Load_Use_List()
        Return True
    End Function

    ''' <summary>读取该会员的使用积分记录，去掉已撤消的。</summary>
    Private Sub Load_Use_List()
        Dim rd As OleDb.OleDbDataReader = Nothing
        Dim Cancelled As New List(Of String)
        Dim Dt As New DataTable
        Dt.Columns.Add("日期", GetType(Date))
        Dt.Columns.Add("使用积分", GetType(Decimal))
        Dt.Columns.Add("门店名称", GetType(String))
        Dt.Columns.Add("机器编号", GetType(String))
        Dt.Columns.Add("备注", GetType(String))
        Try
            ' First pass reads the remarks of all reversals for this card, which carry the dates
            ' of the use entries already reversed.
            CNmain.RunSql("select 备注 from 会员积分表 where 会员卡号='" & Replace(txthykh.Text, "'", "''") & "' and 业务='" & Replace(HY.Jf_Add_Dec_Ywlx.CancelUseJf, "'", "''") & "'", rd)
            Do While rd.Read
                Cancelled.Add(Convert.ToString(rd("备注")))
            Loop
            rd.Close() : rd = Nothing
            CNmain.RunSql("select 日期,积分变化,门店名称,机器编号,备注 from 会员积分表 where 会员卡号='" & Replace(txthykh.Text, "'", "''") & "' and 业务='" & Replace(HY.Jf_Add_Dec_Ywlx.UseJf, "'", "''") & "' order by 日期 desc", rd)
            Do While rd.Read
                Dim rq As Date = CDate(rd("日期"))
                If Not Cancelled.Contains(Cancel_Mark & rq.ToString(OC_format_DateTime)) Then
                    ' Use amounts are stored negative, so negating shows them positive: a stored
                    ' -50 appears as 50 and is later credited back as +50.
                    Dt.Rows.Add(rq, -CDec(rd("积分变化")), Convert.ToString(rd("门店名称")), Convert.ToString(rd("机器编号")), Convert.ToString(rd("备注")))
                End If
            Loop
        Catch ex As Exception
            MessageBox.Show("读取使用积分记录失败！" & vbCrLf & ex.Message)
        Finally
            If Not IsNothing(rd) Then rd.Close()
        End Try
        ' The table is bound even after a read error, so the grid shows whatever rows were read
        ' before the failure.
        DGV.DataSource = Dt
        If DGV.Columns.Contains("日期") Then DGV.Columns("日期").DefaultCellStyle.Format = OC_format_DateTime
    End Sub

    Private Sub txthykh_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txthykh.LostFocus
        Get_Hyxx()
    End Sub
    Private Sub txthykh_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txthykh.KeyDown
        If e.KeyCode = Keys.Enter Then DGV.Focus()
    End Sub

    Private Sub BtnSelect_hykh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_hykh.Click
        txthykh.Text = HY.Get_Simp_Hykh(txthykh.Text, "综合查询")
        Get_Hyxx()
    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        If DGV.CurrentRow Is Nothing Then
            MessageBox.Show("请先在表格中选择要撤消的使用积分记录！", "提示")
            Exit Sub
        End If
        ' The closing-date check uses the current time, because the reversal is dated now and not
        ' at the original use date.
        If Not Check_JZ_Date(Now) Then Exit Sub
        Dim rq As Date = CDate(DGV.CurrentRow.Cells("日期").Value)
        Dim jf As Decimal = CDec(DGV.CurrentRow.Cells("使用积分").Value)
        Dim bz As String = Convert.ToString(DGV.CurrentRow.Cells("备注").Value)
        Dim Msg As String = "您确认要撤消 " & rq.ToString(OC_format_DateTime) & " 使用的 " & jf.ToString(OC_format_Num) & " 积分吗？"
        ' A use linked to a retail sale has "零售单号" in its remark; the warning is there because
        ' this reversal only restores points and does not return the goods.
        If bz.Contains("零售单号") Then Msg &= vbCrLf & "注意：这次使用积分换购的商品（" & bz & "）需另行在零售中退货。"
        If MessageBox.Show(Msg, "撤消使用积分", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub
        btnok.Enabled = False
        Try
            ' The remark written here is what Load_Use_List later matches to hide this use entry.
            If Not HY.Jf_Add_Dec(txthykh.Text, jf, Now, HY.Jf_Add_Dec_Ywlx.CancelUseJf, Cancel_Mark & rq.ToString(OC_format_DateTime)) Then Exit Sub
            MessageBox.Show("撤消使用积分完成！", "提示")
            If Just_close_Flag Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                Get_Hyxx()
            End If
        Finally
            btnok.Enabled = True
        End Try
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
