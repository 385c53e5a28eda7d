Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx
''' <summary>
''' 更改商品在一个仓库中各颜色尺码的库存数量
''' 期初建帐状态下：直接写期初数量（SP_Set_QCSL）并可改成本单价，结束期初时统一写入库存动态表
''' 期初结束后：按盘点方式更改（SP_KCSL_Chg 生成盘点单，盘点单保存时写入库存动态表和成本）
''' </summary>
Public Class frmDoc_Chgkcsl
    ''' <summary>
    ''' Product being edited. It is fixed for the life of the form; only the warehouse can change.
    ''' </summary>
    Private Spbh As String
    Private SP As New Class_SP
    ''' <summary>
    ''' One row per colour/size, holding 原库存 and the editable 新库存.
    ''' </summary>
    Private Dt As DataTable
    ''' <summary>
    ''' Cost price read at open. It is compared with the text box to detect a cost change.
    ''' </summary>
    Private Sou_Cbj As Decimal
    ''' <summary>
    ''' True until the constructor finishes, so filling cmbck does not trigger Load_Kc early.
    ''' </summary>
    Private Loading As Boolean = True

    Public Sub New(ByVal _Spbh As String, ByVal _CkName As String)
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        Spbh = _Spbh
        lbsp.Text = "商品编号：" & Spbh & "    商品名称：" & SP.Get_Spmc_From_SPbh(Spbh)
        Sou_Cbj = SP.Get_Sp_Dj(Spbh, "成本单价")
        Txtcbj.Text = Sou_Cbj.ToString(LOA_Str_dj_xsd)
        ' LOA_Int_qcjz_flag = 1 is the opening-balance mode; only then is the cost price editable.
        If LOA_Int_qcjz_flag = 1 Then
            lbmode.Text = "当前是期初建帐状态：输入的数量为期初库存数量，成本单价为期初成本。"
            Txtcbj.ReadOnly = False
        Else
            lbmode.Text = "期初已结束：更改的数量将自动生成盘点单（按盘点数量调整库存），成本单价不能在这里更改。"
            Txtcbj.ReadOnly = True
        End If
        Fill_Ck(_CkName)
        Loading = False
        ' Called once explicitly, because the combo events were ignored while Loading was True.
        Load_Kc()
    End Sub

    Private Sub Fill_Ck(ByVal CkName As String)
        Try
            ' A failure is reported, but the form still opens with whatever the combo holds.
            Mdl_填充.Fill_Ck(cmbck, YwDj_Type.Pd_zsd, False, True, True)
        Catch ex As Exception
            MessageBox.Show("读取仓库信息失败！" & vbCrLf & ex.Message, "提示")
        End Try
        ' "所有仓库" is removed because stock is changed in one warehouse at a time.
        If cmbck.Items.Contains("所有仓库") Then cmbck.Items.Remove("所有仓库")
        ' Choice order: the requested warehouse if listed, else the default warehouse if nothing
        ' is chosen, else the first item.
        If CkName <> "" AndAlso cmbck.Items.Contains(CkName) Then
            cmbck.Text = CkName
        ElseIf cmbck.Text = "" AndAlso cmbck.Items.Contains(OC_Curr_CK_Default_JH) Then
            cmbck.Text = OC_Curr_CK_Default_JH
        ElseIf cmbck.SelectedIndex < 0 AndAlso cmbck.Items.Count > 0 Then
            cmbck.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' 颜色组/尺码组里的名称
    ''' </summary>
    Private Function Read_Group(ByVal Field As String, ByVal Table As String, ByVal Col As String) As List(Of String)
        ' Reads the product's group list, splits it on "|", trims each part and drops blanks and
        ' duplicates. "红|蓝| 红" gives 红, 蓝. Any error, or a group name with no match, yields an
        ' empty list.
        Dim L As New List(Of String)
        Dim Rdr As OleDbDataReader = Nothing
        Try
            CNmain.RunSql("select g.[" & Col & "] from [新商品信息] as sp left join [" & Table & "] as g on sp.[" & Field & "]=g.名称 where sp.商品编号='" & Replace(Spbh, "'", "''") & "'", Rdr)
            If Not IsNothing(Rdr) AndAlso Rdr.Read() AndAlso Not IsDBNull(Rdr(0)) Then
                For Each s As String In Rdr(0).ToString.Split("|"c)
                    If s.Trim <> "" AndAlso Not L.Contains(s.Trim) Then L.Add(s.Trim)
                Next
            End If
        Catch ex As Exception
        Finally
            If Not IsNothing(Rdr) Then Rdr.Close()
        End Try
        Return L
    End Function

    Private Sub Load_Kc()
        Dt = New DataTable
        Dt.Columns.Add("颜色", GetType(String))
        Dt.Columns.Add("尺码", GetType(String))
        Dt.Columns.Add("原库存", GetType(Decimal))
        Dt.Columns.Add("新库存", GetType(Decimal))
        Dim Ysl As List(Of String) = Read_Group("颜色组", "spysz", "颜色")
        Dim Cml As List(Of String) = Read_Group("尺码组", "spcmz", "尺码")
        ' Empty groups fall back to 均色/均码, so there is always at least one row.
        If Ysl.Count = 0 Then Ysl.Add("均色")
        If Cml.Count = 0 Then Cml.Add("均码")
        ' The key is colour, tab, size, matched case-insensitively. Order keeps the group
        ' combinations first, in group order.
        Dim Kc As New Dictionary(Of String, Decimal)(StringComparer.OrdinalIgnoreCase)
        Dim Order As New List(Of String)
        For Each y As String In Ysl
            For Each c As String In Cml
                Order.Add(y & vbTab & c)
                Kc(y & vbTab & c) = 0
            Next
        Next
        If cmbck.Text <> "" Then
            ' Reads this product's stock per colour/size in the chosen warehouse.
            SP.Get_All_Spbh_Ys_Cm_Kcsl_From_Spbh(Spbh, cmbck.Text, True)
            If Not SP.Spbh_Ys_Cm_Kcsl Is Nothing Then
                For Each k As Class_SP._Spbh_Ys_Cm_Kcsl In SP.Spbh_Ys_Cm_Kcsl
                    Dim key As String = k.Ys & vbTab & k.Cm
                    ' Combinations in stock but not in the groups are appended. Repeated keys are
                    ' summed. With groups 红,蓝 × S and stock 红/S 3 and 黑/M 1, the rows are 红/S 3,
                    ' 蓝/S 0, 黑/M 1.
                    If Not Kc.ContainsKey(key) Then Order.Add(key) : Kc(key) = 0
                    Kc(key) += k.Kcsl
                Next
            End If
        End If
        For Each key As String In Order
            Dim p() As String = key.Split(vbTab)
            ' Both columns start equal, so only edited rows count as changes when saving.
            Dt.Rows.Add(p(0), p(1), Kc(key), Kc(key))
        Next
        DGV.DataSource = Dt
        DGV.Columns("颜色").ReadOnly = True
        DGV.Columns("尺码").ReadOnly = True
        DGV.Columns("原库存").ReadOnly = True
        DGV.Columns("新库存").ReadOnly = False
        DGV.Columns("原库存").DefaultCellStyle.Format = OC_format_Num
        DGV.Columns("新库存").DefaultCellStyle.Format = OC_format_Num
        DGV.Columns("原库存").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV.Columns("新库存").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dim YwDjTable As New Class_Ywdj_Table
        YwDjTable.Dgv_Set_Allow_Edit_Col_BackColor(DGV)
        Disp_Hj()
    End Sub

    Private Sub Disp_Hj()
        Dim a As Decimal = 0, b As Decimal = 0
        For Each r As DataRow In Dt.Rows
            ' A cleared cell is DBNull and counts as 0 in the totals.
            a += IIf(IsDBNull(r("原库存")), 0, r("原库存"))
            b += IIf(IsDBNull(r("新库存")), 0, r("新库存"))
        Next
        lbhj.Text = "原库存合计：" & a.ToString(OC_format_Num) & "    新库存合计：" & b.ToString(OC_format_Num)
    End Sub

    Private Sub cmbck_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbck.SelectedIndexChanged
        ' Changing the warehouse reloads the rows and discards unsaved edits.
        If Loading Then Exit Sub
        Load_Kc()
    End Sub

    Private Sub DGV_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellEndEdit
        Disp_Hj()
    End Sub

    Private Sub DGV_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGV.DataError
        MessageBox.Show("请输入正确的数量！", "提示")
        ' Cancel keeps the cell in edit mode until a valid number is entered.
        e.Cancel = True
    End Sub

    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        DGV.EndEdit()
        If OC_Check_Ygqx("库存盘点_存为正式单", True, "") = False Then Exit Sub
        If cmbck.Text = "" Then
            MessageBox.Show("请选择仓库！", "提示")
            Exit Sub
        End If
        ' The cost is validated in both modes, because New_Cbj is read from it below.
        If Not IsNumeric(Txtcbj.Text) Then
            MessageBox.Show("请输入正确的成本单价！", "提示")
            Txtcbj.Focus()
            Exit Sub
        End If
        Dim Chg As New List(Of DataRow)
        For Each r As DataRow In Dt.Rows
            ' An emptied new-stock cell is saved as 0.
            If IsDBNull(r("新库存")) Then r("新库存") = 0
            If CDec(r("新库存")) <> CDec(r("原库存")) Then Chg.Add(r)
        Next
        Dim New_Cbj As Decimal = CDec(Txtcbj.Text)
        ' A cost change counts only in opening mode. In that mode, raising the cost from 10 to 12
        ' with no quantity change is still saved.
        Dim Cbj_Chg As Boolean = (LOA_Int_qcjz_flag = 1 And New_Cbj <> Sou_Cbj)
        If Chg.Count = 0 And Not Cbj_Chg Then
            MessageBox.Show("库存数量没有变化！", "提示")
            Exit Sub
        End If
        If LOA_Int_qcjz_flag = 1 Then
            Try
                ' All opening quantities and the cost are written in one transaction.
                CNmain.BeginTransaction()
                For Each r As DataRow In Chg
                    ' A False return rolls back and exits without a message of its own.
                    If SP.SP_Set_QCSL(Spbh, cmbck.Text, r("颜色").ToString, r("尺码").ToString, CDec(r("新库存"))) = False Then
                        CNmain.Rollback()
                        Exit Sub
                    End If
                Next
                If Cbj_Chg Then
                    CNmain.RunSql("update [新商品信息] set 成本单价=" & New_Cbj & " where [商品编号]='" & Replace(Spbh, "'", "''") & "'")
                End If
                CNmain.Commit()
            Catch ex As Exception
                CNmain.Rollback()
                MessageBox.Show("更改期初库存失败！" & vbCrLf & ex.Message, "提示")
                Exit Sub
            End Try
        Else
            ' Each changed row goes through SP_KCSL_Chg on its own, outside any transaction.
            ' Check_JZ_Date is checked again before each row.
            For Each r As DataRow In Chg
                If Check_JZ_Date(Now) = False Then Exit Sub
                If SP.SP_KCSL_Chg(Spbh, r("颜色").ToString, r("尺码").ToString, cmbck.Text, CDec(r("新库存"))) = False Then
                    MessageBox.Show("颜色:" & r("颜色").ToString & " 尺码:" & r("尺码").ToString & " 的库存更改失败！", "提示")
                    ' Reloading after a failure shows the rows already changed with their new
                    ' stock.
                    Load_Kc()
                    Exit Sub
                End If
            Next
            ' The cost is re-read from the product record after the stock changes.
            Txtcbj.Text = SP.Get_Sp_Dj(Spbh, "成本单价").ToString(LOA_Str_dj_xsd)
        End If
        MessageBox.Show("商品库存已更改！", "提示")
        ' Setting DialogResult closes the modal form and tells the caller to refresh.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
