Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx
''' <summary>
''' 单据上的供应商选择框：录入编号或名称、下拉选择、回车查找；按钮查看(或新增)供应商。
''' 选中的供应商改变时引发 TabIndexChanged 事件，单据窗体据此刷新欠款、流水号等。
''' </summary>
Partial Public Class Uc_Gys
    ''' <summary>
    ''' Set by Fill_Val. When it is True and the user holds the 增加供应商 right, the button adds a
    ''' supplier while none is selected.
    ''' </summary>
    Private Allow_Add_Flag As Boolean = False
    ''' <summary>
    ''' Focused after Enter leaves a supplier selected, but only when this control is enabled and
    ''' visible.
    ''' </summary>
    Private Next_Control As Control = Nothing
    ''' <summary>
    ''' The supplier code last reported through TabIndexChanged. Check_Changed compares the current
    ''' code with it, so the event fires once per real change.
    ''' </summary>
    Private Last_Bh As String = ""
    ''' <summary>
    ''' True while the list is refilled or reset from code, so that Check_Changed ignores the
    ''' selection events this raises.
    ''' </summary>
    Private Filling_Flag As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>装入供应商列表。Allow_Add 为 True 时按钮在未选供应商时可新增供应商；回车选定后焦点移到 Next_Ctrl。</summary>
    Public Sub Fill_Val(ByVal Allow_Add As Boolean, ByVal Next_Ctrl As Control)
        Allow_Add_Flag = Allow_Add
        Next_Control = Next_Ctrl
        Reload_List()
        Filling_Flag = True
        ' Clearing runs under Filling_Flag and Last_Bh is then reset, so Fill_Val itself never
        ' raises the change event.
        cmbgys.SetBh("")
        Filling_Flag = False
        Last_Bh = ""
        Set_Btn_Text()
    End Sub

    Private Sub Reload_List()
        ' The current code is saved before the supplier values are reread and the list refilled,
        ' and is then selected again.
        Dim Old_Bh As String = cmbgys.GetBh
        SysVal_read("供应商")
        Filling_Flag = True
        cmbgys.Fill_Items(SysVal_Gysinfo)
        If Old_Bh <> "" Then cmbgys.SetBh(Old_Bh)
        Filling_Flag = False
    End Sub

    Private Sub Set_Btn_Text()
        If GetBh() <> "" Then
            btngys_add_look.Text = "查看"
        ElseIf Allow_Add_Flag AndAlso OC_Check_Ygqx("增加供应商", False, "") Then
            btngys_add_look.Text = "新增"
        Else
            btngys_add_look.Text = "..."
        End If
    End Sub

    Public Function GetBh() As String
        Return cmbgys.GetBh
    End Function

    Public Function Getmc() As String
        Return cmbgys.GetMc
    End Function

    ''' <summary>按编号选中供应商(列表中没有时先重读列表)。</summary>
    Public Sub SetBh(ByVal Bh As String)
        ' Concatenating with "" turns Nothing into an empty string, so the comparisons below never
        ' see Nothing.
        Bh = "" & Bh
        If Bh <> "" Then
            cmbgys.SetBh(Bh)
            ' A code missing from the loaded list does not become selected, so the list is reread
            ' once and the code set again.
            If cmbgys.GetBh <> Bh Then
                Reload_List()
                cmbgys.SetBh(Bh)
            End If
        Else
            cmbgys.SetBh("")
        End If
        Check_Changed()
    End Sub

    ''' <summary>按名称选中供应商。</summary>
    Public Sub SetMc(ByVal Mc As String)
        Dim Gys As New Class_GYS
        SetBh(Gys.Get_Gys_BH("" & Mc))
    End Sub

    ''' <summary>已选择了一个存在的供应商时返回 True。</summary>
    Public Function Check_gys_Exist() As Boolean
        Dim Bh As String = GetBh()
        If Bh = "" Then Return False
        Dim Gys As New Class_GYS
        Return Gys.is_Exist_Gysbh(Bh)
    End Function

    ''' <summary>只读(查看单据时)。</summary>
    Public Sub LockAll()
        cmbgys.Enabled = False
        btngys_add_look.Visible = False
    End Sub

    Private Sub Check_Changed()
        ' Selection events raised while the list is being filled from code are ignored.
        If Filling_Flag Then Exit Sub
        Dim Bh As String = GetBh()
        If Bh <> Last_Bh Then
            Last_Bh = Bh
            Set_Btn_Text()
            ' Last_Bh is updated before the event is raised. Handlers learn of the new supplier
            ' through TabIndexChanged, since no dedicated event is raised.
            Me.OnTabIndexChanged(EventArgs.Empty)
        End If
    End Sub

    Private Sub cmbgys_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbgys.SelectedIndexChanged
        Check_Changed()
    End Sub

    Private Sub cmbgys_Validated(sender As Object, e As EventArgs) Handles cmbgys.Validated
        Check_Changed()
    End Sub

    Private Sub cmbgys_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbgys.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' Enter is marked handled here, so the key is not processed further by the combo box.
        e.Handled = True
        ' The search window opens only when the typed text did not resolve to a supplier.
        If cmbgys.GetBh = "" AndAlso cmbgys.Text <> "" Then
            Find_gys(cmbgys.Text)
        End If
        Check_Changed()
        If cmbgys.GetBh <> "" AndAlso Next_Control IsNot Nothing Then
            If Next_Control.Enabled And Next_Control.Visible Then Next_Control.Focus()
        End If
    End Sub

    ''' <summary>按录入的文字在供应商查找窗口中选择。</summary>
    Private Sub Find_gys(ByVal Find_Text As String)
        Dim Frm As New frmgys_Find
        If Frm Is Nothing OrElse Frm.IsDisposed Then Exit Sub
        Try
            If Frm.Set_Window_Work_State("单选") = False Then Exit Sub
            Frm.Visible = True
            ' The text is matched anywhere in either the code or the name. Single quotes are
            ' doubled so the text stays inside the SQL string literal.
            Frm.Set_Window_Findsql("([供应商编号] like '%" & Replace(Find_Text, "'", "''") & "%' or [供应商] like '%" & Replace(Find_Text, "'", "''") & "%')", False)
            Frm.Visible = False
            If Frm.ShowDialog() = DialogResult.OK Then
                ' Only the first selected code is used. An empty or missing selection leaves the
                ' current supplier as it is.
                If Not IsNothing(Frm.Select_gys_2) AndAlso Frm.Select_gys_2.GetUpperBound(0) >= 0 Then SetBh(Frm.Select_gys_2(0))
            End If
        Finally
            ' The window is disposed on every path, including the early Exit Sub.
            Frm.Dispose()
        End Try
    End Sub

    Private Sub btngys_add_look_Click(sender As Object, e As EventArgs) Handles btngys_add_look.Click
        Dim Gys As New Class_GYS
        Dim Bh As String = GetBh()
        ' The action follows the same three cases that Set_Btn_Text uses for the caption: view,
        ' add, or pick from a list.
        If Bh <> "" Then
            Gys.OPEN_window_GYS_Look(Bh)
            ' The list is reread after viewing or adding, so edited or new suppliers show up.
            Reload_List()
        ElseIf Allow_Add_Flag AndAlso OC_Check_Ygqx("增加供应商", False, "") Then
            Gys.OPEN_window_GYS_Add()
            Reload_List()
        Else
            Dim Sel As String = Gys.Select_Bh()
            If Sel <> "" Then SetBh(Sel)
        End If
        Check_Changed()
        cmbgys.Focus()
    End Sub
End Class
