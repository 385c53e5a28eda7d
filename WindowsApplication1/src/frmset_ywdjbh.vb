Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyDJBH
''' <summary>
''' 系统设置－单据编号：各类业务单据的 前缀、中间、流水号位数、当前流水号（[单据编号定义]）
''' </summary>
Public Class frmset_ywdjbh
    ''' <summary>
    ''' One row per document type. Load_Dgv rebuilds it on load and again after each successful
    ''' save.
    ''' </summary>
    Private Dt As DataTable

    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
    End Sub

    ''' <summary>
    ''' 使用单据编号的业务单据类型
    ''' </summary>
    Private Function Djlx_List() As String()
        ' These types are always listed, even when [单据编号定义] has no row for them yet.
        Return New String() {YwDj_Type.Lsd, YwDj_Type.Jh_zsd, YwDj_Type.Jh_ydd, YwDj_Type.Jh_cjtzd, YwDj_Type.Pf_zsd, YwDj_Type.Pf_ydd, YwDj_Type.pf_cjtzd, _
            YwDj_Type.Pd_zsd, YwDj_Type.Pd_ydd, YwDj_Type.Bs_zsd, YwDj_Type.Bs_ydd, YwDj_Type.By_zsd, YwDj_Type.By_ydd, YwDj_Type.Zc_zsd, YwDj_Type.Zc_ydd, _
            YwDj_Type.Db_zsd, YwDj_Type.Db_ydd, YwDj_Type.Skd, YwDj_Type.Fkd, YwDj_Type.Qtsr, YwDj_Type.Fyzc, YwDj_Type.Hycz, YwDj_Type.Cxd}
    End Function

    Private Sub frmset_ywdjbh_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Load_Dgv()
    End Sub

    ''' <summary>
    ''' Merges the stored definitions with the fixed type list. Listed types come first in list
    ''' order, then any stored type that is not on the list, so no saved row is hidden. A type with
    ''' no stored row gets defaults: the prefix from Get_Default_Qz, 年月日 as the middle, 4 digits and
    ''' current number 1.
    ''' </summary>
    Private Sub Load_Dgv()
        Dt = New DataTable
        Dt.Columns.Add("单据类型", GetType(String))
        Dt.Columns.Add("前缀", GetType(String))
        Dt.Columns.Add("中间", GetType(String))
        Dt.Columns.Add("流水号位数", GetType(Integer))
        Dt.Columns.Add("当前流水号", GetType(Integer))
        Dt.Columns.Add("下一张单据编号", GetType(String))
        Dim Rdr As OleDbDataReader = Nothing
        ' Keys are compared without regard to case. The first row stored for a type wins, and
        ' later duplicates and empty type names are skipped.
        Dim Saved As New Dictionary(Of String, Object())(StringComparer.OrdinalIgnoreCase)
        Try
            CNmain.RunSql("select 单据类型,前缀,中间,流水号位数,当前流水号 from [单据编号定义]", Rdr)
            While Not IsNothing(Rdr) AndAlso Rdr.Read()
                Dim k As String = OC_DbFiledVal_Ret_StrVal(Rdr("单据类型"))
                If k = "" Or Saved.ContainsKey(k) Then Continue While
                ' The array order is prefix, middle, digits, current; the indexes 0 to 3 used
                ' below rely on it.
                Saved.Add(k, New Object() {OC_DbFiledVal_Ret_StrVal(Rdr("前缀")), OC_DbFiledVal_Ret_StrVal(Rdr("中间")), _
                    CInt(OC_DbFiledVal_Ret_DecimalVal(Rdr("流水号位数"))), CInt(OC_DbFiledVal_Ret_DecimalVal(Rdr("当前流水号")))})
            End While
        Catch ex As Exception
            MessageBox.Show("读取单据编号定义失败！" & vbCrLf & ex.Message, "提示")
        Finally
            If Not IsNothing(Rdr) Then Rdr.Close()
        End Try
        Dim Types As New List(Of String)(Djlx_List())
        For Each k As String In Saved.Keys
            If Not Types.Contains(k) Then Types.Add(k)
        Next
        For Each t As String In Types
            Dim Dr As DataRow = Dt.NewRow
            Dr("单据类型") = t
            If Saved.ContainsKey(t) Then
                Dr("前缀") = Saved(t)(0) : Dr("中间") = Saved(t)(1) : Dr("流水号位数") = Saved(t)(2) : Dr("当前流水号") = Saved(t)(3)
            Else
                Dr("前缀") = Get_Default_Qz(t) : Dr("中间") = "年月日" : Dr("流水号位数") = 4 : Dr("当前流水号") = 1
            End If
            If Array.IndexOf(DJBH_ZJ_Items, Dr("中间").ToString) < 0 Then Dr("中间") = Dr("中间").ToString
            Dt.Rows.Add(Dr)
        Next
        DGV.Columns.Clear()
        DGV.AutoGenerateColumns = False
        Dim c1 As New DataGridViewTextBoxColumn With {.Name = "单据类型", .DataPropertyName = "单据类型", .HeaderText = "单据类型", .ReadOnly = True, .Width = 150}
        Dim c2 As New DataGridViewTextBoxColumn With {.Name = "前缀", .DataPropertyName = "前缀", .HeaderText = "前缀", .Width = 90}
        Dim c3 As New DataGridViewComboBoxColumn With {.Name = "中间", .DataPropertyName = "中间", .HeaderText = "中间", .Width = 150, .FlatStyle = FlatStyle.Flat}
        ' The combo items start from DJBH_ZJ_Items and add any stored middle value not already
        ' there. Without that, a bound value missing from the items would make the combo column
        ' raise DataError.
        Dim Items As New List(Of String)(DJBH_ZJ_Items)
        For Each r As DataRow In Dt.Rows
            If Not Items.Contains(r("中间").ToString) Then Items.Add(r("中间").ToString)
        Next
        c3.Items.AddRange(Items.ToArray)
        Dim c4 As New DataGridViewTextBoxColumn With {.Name = "流水号位数", .DataPropertyName = "流水号位数", .HeaderText = "流水号位数", .Width = 90}
        Dim c5 As New DataGridViewTextBoxColumn With {.Name = "当前流水号", .DataPropertyName = "当前流水号", .HeaderText = "当前流水号", .Width = 90}
        Dim c6 As New DataGridViewTextBoxColumn With {.Name = "下一张单据编号", .DataPropertyName = "下一张单据编号", .HeaderText = "下一张单据编号", .ReadOnly = True, .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill}
        DGV.Columns.AddRange(New DataGridViewColumn() {c1, c2, c3, c4, c5, c6})
        DGV.DataSource = Dt
        ' Fills the preview column once the grid is bound.
        Disp_Samp()
        Dim YwDjTable As New Class_Ywdj_Table
        YwDjTable.Dgv_Set_Allow_Edit_Col_BackColor(DGV)
    End Sub

    ''' <summary>
    ''' 显示每类单据按当前设置的下一张单据编号
    ''' </summary>
    Private Sub Disp_Samp()
        ' Null cells fall back to 4 digits and current number 1. The digit count is clamped into 1
        ' to 10, so the preview works even before Save_Set has validated the row.
        For Each r As DataRow In Dt.Rows
            Dim Def As _DJBH_Define
            Def.Djlx = r("单据类型").ToString
            Def.Qz = IIf(IsDBNull(r("前缀")), "", r("前缀").ToString)
            Def.Zj = IIf(IsDBNull(r("中间")), "", r("中间").ToString)
            Def.Lshws = IIf(IsDBNull(r("流水号位数")), 4, r("流水号位数"))
            Def.Dqlsh = IIf(IsDBNull(r("当前流水号")), 1, r("当前流水号"))
            If Def.Lshws < 1 Then Def.Lshws = 1
            If Def.Lshws > 10 Then Def.Lshws = 10
            ' Example: a current number of 23 with 4 digits gives the head from Get_Djbh_Head
            ' followed by 0023. A current number of 0 or less shows as 1. PadLeft never shortens,
            ' so 12345 with 4 digits stays 12345, which Save_Set rejects.
            r("下一张单据编号") = Get_Djbh_Head(Def, Now) & Math.Max(1, Def.Dqlsh).ToString.PadLeft(Def.Lshws, "0"c)
        Next
    End Sub

    Private Sub DGV_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellEndEdit
        ' Refreshes every preview after each edit, because any of the four editable columns
        ' changes the next number.
        Disp_Samp()
    End Sub

    Private Sub DGV_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGV.DataError
        ' Raised when the typed text cannot go into the integer columns; cancelling keeps the cell
        ' in edit.
        MessageBox.Show("请输入正确的整数！", "提示")
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' 检查并保存
    ''' </summary>
    Public Function Save_Set() As Boolean
        ' Every row is validated before anything is written, so one bad row stops the whole save.
        ' Btnsave_Click relies on the return value to decide whether to reload.
        DGV.EndEdit()
        For Each r As DataRow In Dt.Rows
            Dim t As String = r("单据类型").ToString
            If IsDBNull(r("流水号位数")) OrElse CInt(r("流水号位数")) < 1 OrElse CInt(r("流水号位数")) > 10 Then
                MessageBox.Show(t & "：流水号位数必须在1到10之间！", "提示")
                Return False
            End If
            If IsDBNull(r("当前流水号")) OrElse CInt(r("当前流水号")) < 1 Then
                MessageBox.Show(t & "：当前流水号必须大于0！", "提示")
                Return False
            End If
            ' The current number must fit in the digit count. For example, 12345 has 5 characters,
            ' so it is rejected when the digit count is 4.
            If CInt(r("当前流水号")).ToString.Length > CInt(r("流水号位数")) Then
                MessageBox.Show(t & "：当前流水号超出了流水号位数！", "提示")
                Return False
            End If
            ' This rule applies only to 零售单, and only while offline sales (断网销售) is switched on.
            If t = YwDj_Type.Lsd AndAlso OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Use = 1 _
                AndAlso r("中间").ToString.IndexOf("机器编号") < 0 Then
                MessageBox.Show("已启用断网销售，零售单的中间必须包含机器编号！", "提示")
                Return False
            End If
        Next
        Try
            ' All types are written in one transaction; any failure rolls back every row.
            CNmain.BeginTransaction()
            For Each r As DataRow In Dt.Rows
                Dim t As String = Replace(r("单据类型").ToString, "'", "''")
                ' The prefix is trimmed but the middle is not, and single quotes are doubled in
                ' both.
                Dim Set_Str As String = "前缀='" & Replace(IIf(IsDBNull(r("前缀")), "", r("前缀").ToString.Trim), "'", "''") & "',中间='" & Replace(IIf(IsDBNull(r("中间")), "", r("中间").ToString), "'", "''") & _
                    "',流水号位数=" & CInt(r("流水号位数")) & ",当前流水号=" & CInt(r("当前流水号"))
                Dim Rdr As OleDbDataReader = Nothing
                Dim Exist As Boolean
                Try
                    ' Checks each type before writing it, then updates the existing row or inserts
                    ' a new one.
                    CNmain.RunSql("select 单据类型 from [单据编号定义] where [单据类型]='" & t & "'", Rdr)
                    Exist = Not IsNothing(Rdr) AndAlso Rdr.HasRows
                Finally
                    If Not IsNothing(Rdr) Then Rdr.Close()
                End Try
                If Exist Then
                    CNmain.RunSql("update [单据编号定义] set " & Set_Str & " where [单据类型]='" & t & "'")
                Else
                    CNmain.RunSql("insert into [单据编号定义] (单据类型,前缀,中间,流水号位数,当前流水号) values ('" & t & "','" & _
                        Replace(IIf(IsDBNull(r("前缀")), "", r("前缀").ToString.Trim), "'", "''") & "','" & Replace(IIf(IsDBNull(r("中间")), "", r("中间").ToString), "'", "''") & "'," & _
                        CInt(r("流水号位数")) & "," & CInt(r("当前流水号")) & ")")
                End If
            Next
            CNmain.Commit()
        Catch ex As Exception
            CNmain.Rollback()
            MessageBox.Show("保存单据编号设置失败！" & vbCrLf & ex.Message, "提示")
            Return False
        End Try
        Return True
    End Function

    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        If Save_Set() Then
            MessageBox.Show("单据编号设置已保存！", "提示")
            ' Reloads so the grid shows the stored values and fresh previews.
            Load_Dgv()
        End If
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
