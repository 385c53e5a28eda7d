Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx
''' <summary>
''' 单据上的客户选择框：录入编号或名称、下拉选择、回车查找；按钮查看(或新增)客户。
''' 选中的客户改变时引发 TabIndexChanged 事件，单据窗体据此刷新欠款、流水号等。
''' </summary>
Partial Public Class Uc_kh
    ''' <summary>
    ''' Set by Fill_Val. Together with the "增加客户" permission, it decides whether the button adds a
    ''' customer when none is selected.
    ''' </summary>
    Private Allow_Add_Flag As Boolean = False
    Private Next_Control As Control = Nothing
    ''' <summary>
    ''' Last number reported to the host. Check_Changed compares against it, so TabIndexChanged
    ''' fires once per real change and not once per combo event.
    ''' </summary>
    Private Last_Bh As String = ""
    ''' <summary>
    ''' True while the list or selection is changed from code, so Check_Changed ignores those
    ''' selections.
    ''' </summary>
    Private Filling_Flag As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>装入客户列表。Allow_Add 为 True 时按钮在未选客户时可新增客户；回车选定后焦点移到 Next_Ctrl。</summary>
    Public Sub Fill_Val(ByVal Allow_Add As Boolean, ByVal Next_Ctrl As Control)
        ' Fill_Val must run before the control is used: it stores the options, loads the list and
        ' clears the selection.
        Allow_Add_Flag = Allow_Add
        Next_Control = Next_Ctrl
        Reload_List()
        ' The selection is cleared under Filling_Flag and Last_Bh is reset to "". Loading
        ' therefore raises no change event, and the first real choice is still seen as a change.
        Filling_Flag = True
        cmbkh.SetBh("")
        Filling_Flag = False
        Last_Bh = ""
        Set_Btn_Text()
    End Sub

    Private Sub Reload_List()
        ' The current number is kept because Fill_Items replaces the items. Only a non-empty
        ' number is put back afterwards.
        Dim Old_Bh As String = cmbkh.GetBh
        SysVal_read("客户")
        Filling_Flag = True
        cmbkh.Fill_Items(SysVal_Khinfo)
        If Old_Bh <> "" Then cmbkh.SetBh(Old_Bh)
        Filling_Flag = False
    End Sub

    Private Sub Set_Btn_Text()
        ' The three labels match the three branches of btnkh_add_look_Click, so both must be
        ' changed together.
        If GetBh() <> "" Then
            btnkh_add_look.Text = "查看"
        ElseIf Allow_Add_Flag AndAlso OC_Check_Ygqx("增加客户", False, "") Then
            btnkh_add_look.Text = "新增"
        Else
            btnkh_add_look.Text = "..."
        End If
    End Sub

    Public Function GetBh() As String
        Return cmbkh.GetBh
    End Function

    Public Function Getmc() As String
        Return cmbkh.GetMc
    End Function

    ''' <summary>按编号选中客户(列表中没有时先重读列表)。</summary>
    Public Sub SetBh(ByVal Bh As String)
        ' Prefixing "" turns Nothing into "", so a null number clears the selection.
        Bh = "" & Bh
        If Bh <> "" Then
            cmbkh.SetBh(Bh)
            ' The combo did not take the number because it is not in the loaded list. The list is
            ' re-read once and the number is set again.
            If cmbkh.GetBh <> Bh Then
                Reload_List()
                cmbkh.SetBh(Bh)
            End If
        Else
            cmbkh.SetBh("")
        End If
        ' Reports the change unless a fill is in progress.
        Check_Changed()
    End Sub

    ''' <summary>按名称选中客户。</summary>
    Public Sub SetMc(ByVal Mc As String)
        Dim Kh As New Class_Kh
        ' The name is turned into a number by Get_kh_BH, then follows the same path as SetBh.
        SetBh(Kh.Get_kh_BH("" & Mc))
    End Sub

    ''' <summary>已选择了一个存在的客户时返回 True。</summary>
    Public Function Check_kh_Exist() As Boolean
        Dim Bh As String = GetBh()
        ' No selection means False without a lookup.
        If Bh = "" Then Return False
        Dim Kh As New Class_Kh
        Return Kh.is_Exist_Khbh(Bh)
    End Function

    ''' <summary>只读(查看单据时)。</summary>
    Public Sub LockAll()
        cmbkh.Enabled = False
        btnkh_add_look.Visible = False
    End Sub

    Private Sub Check_Changed()
        If Filling_Flag Then Exit Sub
        Dim Bh As String = GetBh()
        If Bh <> Last_Bh Then
            Last_Bh = Bh
            Set_Btn_Text()
            ' TabIndexChanged is reused as the "customer changed" signal that the bill form
            ' listens to.
            Me.OnTabIndexChanged(EventArgs.Empty)
        End If
    End Sub

    Private Sub cmbkh_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbkh.SelectedIndexChanged
        Check_Changed()
    End Sub

    Private Sub cmbkh_Validated(sender As Object, e As EventArgs) Handles cmbkh.Validated
        Check_Changed()
    End Sub

    Private Sub cmbkh_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbkh.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' Marks Enter as handled so the combo does not process it further.
        e.Handled = True
        ' The finder opens only when the typed text did not resolve to a listed customer.
        If cmbkh.GetBh = "" AndAlso cmbkh.Text <> "" Then
            Find_kh(cmbkh.Text)
        End If
        Check_Changed()
        ' Focus moves on only once a customer is chosen. Otherwise it stays here so the input can
        ' be corrected.
        If cmbkh.GetBh <> "" AndAlso Next_Control IsNot Nothing Then
            If Next_Control.Enabled And Next_Control.Visible Then Next_Control.Focus()
        End If
    End Sub

    ''' <summary>按录入的文字在客户查找窗口中选择。</summary>
    Private Sub Find_kh(ByVal Find_Text As String)
        Dim Frm As New frmkh_Find
        If Frm Is Nothing OrElse Frm.IsDisposed Then Exit Sub
        Try
            ' The finder works in single-select mode. If that mode cannot be set, nothing is
            ' searched.
            If Frm.Set_Window_Work_State("单选") = False Then Exit Sub
            Frm.Visible = True
            ' The filter matches the text anywhere in either the number or the name, with single
            ' quotes doubled. The window is made visible while the filter is set, then hidden,
            ' because ShowDialog cannot show a form that is already visible.
            Frm.Set_Window_Findsql("([客户编号] like '%" & Replace(Find_Text, "'", "''") & "%' or [客户] like '%" & Replace(Find_Text, "'", "''") & "%')", False)
            Frm.Visible = False
            If Frm.ShowDialog() = DialogResult.OK Then
                ' Only the first selected customer is used.
                If Not IsNothing(Frm.Select_kh_2) AndAlso Frm.Select_kh_2.GetUpperBound(0) >= 0 Then SetBh(Frm.Select_kh_2(0))
            End If
        Finally
            ' Finally disposes the finder even after the early Exit Sub.
            Frm.Dispose()
        End Try
    End Sub

    Private Sub btnkh_add_look_Click(sender As Object, e As EventArgs) Handles btnkh_add_look.Click
        Dim Kh As New Class_Kh
        Dim Bh As String = GetBh()
        If Bh <> "" Then
            ' Viewing may edit the customer, so the list is re-read afterwards. The same applies
            ' after adding.
            Kh.OPEN_window_KH_Look(Bh)
            Reload_List()
        ElseIf Allow_Add_Flag AndAlso OC_Check_Ygqx("增加客户", False, "") Then
            Kh.OPEN_window_KH_Add()
            Reload_List()
        Else
            ' With no selection and no add right, the button opens a selection dialog instead.
            Dim Sel As String = Kh.Select_Bh()
            If Sel <> "" Then SetBh(Sel)
        End If
        ' SetBh already reported its own change; Last_Bh keeps this call from firing a second
        ' event.
        Check_Changed()
        cmbkh.Focus()
    End Sub
End Class
