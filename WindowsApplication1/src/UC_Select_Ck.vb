Option Compare Text

''' <summary>
''' 多选仓库的控件：勾选仓库，或勾选"所有仓库"。
''' Get_Select_Ck_To_Str 返回 所有仓库，或可用于 in (...) 的 '仓库1','仓库2'，没有选中为空字符串。
''' </summary>
Public Class UC_Select_Ck
    ''' <summary>
    ''' Fills a checked list of warehouses from Mdl_填充.SysVal_Ck_Info, filtered by store and by the
    ''' current user's rights, and keeps 所有仓库 and single warehouses mutually exclusive through the
    ''' ItemCheck handler. Samp_Ck remembers a warehouse to pre-check across later Init_Val calls,
    ''' and In_Check stops the code's own SetItemChecked calls from re-running that handler.
    ''' </summary>
    Private Const All_Ck As String = "所有仓库"
    Private Samp_Ck As String = ""
    Private In_Check As Boolean = False

    ''' <summary>
    ''' 列出仓库。StoreName：只列出此门店的仓库(空或所有门店为全部)；
    ''' Ygqx_Check_Flag：只列出当前员工有权限查看的仓库，有"所有仓库"权限才列出"所有仓库"项
    ''' 之前用 Init_Val_Samp_CK 指定过仓库时只勾选那个仓库，否则勾选第一项
    ''' </summary>
    Public Sub Init_Val(ByVal StoreName As String, ByVal Ygqx_Check_Flag As Boolean)
        If StoreName Is Nothing Then StoreName = ""
        ChkCk.Items.Clear()
        ' With no rights check, or with the 所有仓库 right, every warehouse of the store is listed and
        ' 所有仓库 comes first.
        Dim AllQx As Boolean = (Ygqx_Check_Flag = False) OrElse MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx(All_Ck, False, "")
        If AllQx Then ChkCk.Items.Add(All_Ck)
        If Mdl_填充.SysVal_Ck_Info IsNot Nothing Then
            For Each Ck As Mdl_填充.SysVal_Ck In Mdl_填充.SysVal_Ck_Info
                If Ck.CkName Is Nothing OrElse Ck.CkName = "" Then Continue For
                If StoreName <> "" AndAlso StoreName <> "所有门店" AndAlso Ck.StoreName <> StoreName Then Continue For
                ' A warehouse is listed when the user holds either its [查看] or its [操作] right.
                If AllQx OrElse MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx(Ck.CkName & "[查看]", False, "") _
                          OrElse MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx(Ck.CkName & "[操作]", False, "") Then
                    ChkCk.Items.Add(Ck.CkName)
                End If
            Next
        End If
        In_Check = True
        Dim Idx As Integer = -1
        If Samp_Ck <> "" Then Idx = ChkCk.Items.IndexOf(Samp_Ck)
        ' Example: with 所有仓库, 仓库1, 仓库2 listed and Samp_Ck 仓库2, only index 2 is checked; when
        ' Samp_Ck is not in the list, index 0 is checked, which is 所有仓库 whenever it was added.
        If Idx < 0 AndAlso ChkCk.Items.Count > 0 Then Idx = 0
        For i As Integer = 0 To ChkCk.Items.Count - 1
            ChkCk.SetItemChecked(i, i = Idx)
        Next
        In_Check = False
    End Sub

    ''' <summary>
    ''' 只勾选指定的仓库(还没有列出仓库时，在 Init_Val 列出后勾选)
    ''' </summary>
    Public Sub Init_Val_Samp_CK(ByVal CkName As String)
        If CkName Is Nothing Then CkName = ""
        Samp_Ck = CkName
        If ChkCk.Items.Count = 0 Then Exit Sub
        Dim Idx As Integer = ChkCk.Items.IndexOf(CkName)
        If Idx < 0 Then Exit Sub
        In_Check = True
        For i As Integer = 0 To ChkCk.Items.Count - 1
            ChkCk.SetItemChecked(i, i = Idx)
        Next
        In_Check = False
    End Sub

    ''' <summary>
    ''' 所有仓库，或 '仓库1','仓库2'，没有选中为空字符串
    ''' </summary>
    Public ReadOnly Property Get_Select_Ck_To_Str As String
        Get
            If ChkCk.CheckedItems.Contains(All_Ck) Then Return All_Ck
            ' Example: 仓库1 and 仓库2 checked give '仓库1','仓库2', ready for in (...), while 所有仓库 comes
            ' back without quotes.
            Return String.Join(",", Get_Select_Ck_To_Arr)
        End Get
    End Property

    ''' <summary>
    ''' 选中的仓库，每项带单引号('仓库1')；勾选了所有仓库时只有一项 '所有仓库'；没有选中为空数组
    ''' </summary>
    Public ReadOnly Property Get_Select_Ck_To_Arr As String()
        Get
            Dim Ret As New List(Of String)
            If ChkCk.CheckedItems.Contains(All_Ck) Then
                Ret.Add("'" & All_Ck & "'")
            Else
                For Each Item As Object In ChkCk.CheckedItems
                    ' Quotes inside a name are doubled so each item stays one SQL string literal.
                    Ret.Add("'" & Replace(CStr(Item), "'", "''") & "'")
                Next
            End If
            Return Ret.ToArray
        End Get
    End Property

    '勾选"所有仓库"时清除其它勾选，勾选其它仓库时清除"所有仓库"
    Private Sub ChkCk_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ChkCk.ItemCheck
        ' Unchecks pass straight through, so the user may clear every item.
        If In_Check Or e.NewValue <> CheckState.Checked Then Exit Sub
        In_Check = True
        Dim IsAll As Boolean = (CStr(ChkCk.Items(e.Index)) = All_Ck)
        For i As Integer = 0 To ChkCk.Items.Count - 1
            If i = e.Index Then Continue For
            ' Checking 所有仓库 clears all others; checking a warehouse clears only 所有仓库, so several
            ' warehouses can stay checked together.
            If IsAll OrElse CStr(ChkCk.Items(i)) = All_Ck Then ChkCk.SetItemChecked(i, False)
        Next
        In_Check = False
    End Sub
End Class
