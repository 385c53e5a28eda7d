Option Compare Text

''' <summary>
''' 多选门店的控件：勾选门店，或勾选"所有门店"。
''' 选中的门店以 :门店1::门店2: 的形式(所有门店为 :所有门店:)由 Get_Select_StoreName_To_Str 返回，
''' 由 DgvStoreName_Set_StoreName_select 恢复勾选。
''' </summary>
Public Class Uc_Select_StoreName
    ''' <summary>
    ''' This text is both the caption of the pseudo-item and the name of the staff right that
    ''' Init_Val checks.
    ''' </summary>
    Private Const All_StoreName As String = "所有门店"
    Private Add_All_Flag As Boolean = False
    ''' <summary>
    ''' Set while items are checked from code, so that ChkStoreName_ItemCheck does not react to
    ''' those changes.
    ''' </summary>
    Private In_Check As Boolean = False

    ''' <summary>
    ''' 列出门店。Add_ALLStoreName_Flag：列出"所有门店"项；Ygqx_Check_Flag：只列出当前员工有权限查看的门店
    ''' </summary>
    Public Sub Init_Val(ByVal Add_ALLStoreName_Flag As Boolean, ByVal Ygqx_Check_Flag As Boolean)
        Add_All_Flag = Add_ALLStoreName_Flag
        ChkStoreName.Items.Clear()
        ' AllQx is True when no rights check is asked for or the staff member holds the 所有门店
        ' right. In that case every store is listed and the all item is allowed.
        Dim AllQx As Boolean = (Ygqx_Check_Flag = False) OrElse MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx(All_StoreName, False, "")
        If Add_All_Flag AndAlso AllQx Then ChkStoreName.Items.Add(All_StoreName)
        If Mdl_填充.SysVal_Store_name Is Nothing Then Exit Sub
        For Each Mc As String In Mdl_填充.SysVal_Store_name
            If Mc Is Nothing OrElse Mc = "" Then Continue For
            ' Without AllQx, a store is listed only when the staff member holds the right named
            ' after the store followed by [查看].
            If AllQx OrElse MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx(Mc & "[查看]", False, "") Then ChkStoreName.Items.Add(Mc)
        Next
    End Sub

    ''' <summary>
    ''' 按保存的门店字符串(:门店1::门店2:、:所有门店: 或单个门店名称)勾选门店
    ''' </summary>
    Public Sub DgvStoreName_Set_StoreName_select(ByVal StoreName As String)
        If StoreName Is Nothing Then StoreName = ""
        ' Empty pieces are dropped, so ":A::B:" gives A and B, and a bare "A" gives A. Each listed
        ' item is then checked exactly when its name is among them.
        Dim Names() As String = StoreName.Split(New Char() {":"c}, StringSplitOptions.RemoveEmptyEntries)
        In_Check = True
        For i As Integer = 0 To ChkStoreName.Items.Count - 1
            ChkStoreName.SetItemChecked(i, Array.IndexOf(Names, CStr(ChkStoreName.Items(i))) >= 0)
        Next
        In_Check = False
    End Sub

    ''' <summary>
    ''' 选中的门店：:门店1::门店2:，勾选了所有门店为 :所有门店:，没有选中为空字符串
    ''' </summary>
    Public ReadOnly Property Get_Select_StoreName_To_Str As String
        Get
            Dim Ret As New System.Text.StringBuilder
            For Each Item As Object In ChkStoreName.CheckedItems
                ' Once the all item is found checked, only :所有门店: is returned, whatever else is
                ' checked.
                If CStr(Item) = All_StoreName Then Return ":" & All_StoreName & ":"
                Ret.Append(":").Append(CStr(Item)).Append(":")
            Next
            Return Ret.ToString
        End Get
    End Property

    ''' <summary>
    ''' 选中的门店名称数组(勾选了所有门店时为列出的所有门店)，没有选中时为 Nothing
    ''' </summary>
    Public ReadOnly Property Get_Select_StoreName_To_Arr As String()
        Get
            Dim Ret As New List(Of String)
            ' With the all item checked, every listed store is returned. The all item itself is
            ' always left out.
            Dim All As Boolean = ChkStoreName.CheckedItems.Contains(All_StoreName)
            For i As Integer = 0 To ChkStoreName.Items.Count - 1
                Dim Mc As String = CStr(ChkStoreName.Items(i))
                If Mc = All_StoreName Then Continue For
                If All OrElse ChkStoreName.GetItemChecked(i) Then Ret.Add(Mc)
            Next
            ' Nothing is returned rather than an empty array.
            If Ret.Count = 0 Then Return Nothing
            Return Ret.ToArray
        End Get
    End Property

    '勾选"所有门店"时清除其它勾选，勾选其它门店时清除"所有门店"
    Private Sub ChkStoreName_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ChkStoreName.ItemCheck
        ' ItemCheck fires before the new state is applied. Only new checks are handled, so
        ' unchecking an item leaves the others untouched.
        If In_Check Or e.NewValue <> CheckState.Checked Then Exit Sub
        In_Check = True
        Dim IsAll As Boolean = (CStr(ChkStoreName.Items(e.Index)) = All_StoreName)
        For i As Integer = 0 To ChkStoreName.Items.Count - 1
            If i = e.Index Then Continue For
            ' Checking the all item unchecks every other item. Checking a store unchecks only the
            ' all item.
            If IsAll OrElse CStr(ChkStoreName.Items(i)) = All_StoreName Then ChkStoreName.SetItemChecked(i, False)
        Next
        In_Check = False
    End Sub
End Class
