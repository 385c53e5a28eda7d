Option Compare Text
''' <summary>
''' 编号+名称的下拉框（客户、供应商）：列表项为 Struct_BhMc，显示名称；
''' SetBh 按编号选中，GetBh/GetMc 取当前的编号、名称。录入编号或名称离开时自动对上列表中的项。
''' </summary>
Public Class ComboboxBhMc
    Inherits System.Windows.Forms.ComboBox

    Public Structure Struct_BhMc
        Dim Bh As String
        Dim Mc As String
        ''' <summary>
        ''' The list, and autocomplete from list items, show the name. The number stays hidden in
        ''' the item.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Mc
        End Function
    End Structure

    Public Sub New()
        MyBase.New()
        Me.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    End Sub

    ''' <summary>用编号名称数组重新填写列表（Nothing 则清空）。</summary>
    Public Sub Fill_Items(ByVal Arr() As Struct_BhMc)
        ' BeginUpdate and EndUpdate hold back redrawing while the list is rebuilt. An empty array
        ' has an upper bound of -1, so the loop adds nothing.
        Me.BeginUpdate()
        Me.Items.Clear()
        If Arr IsNot Nothing Then
            For i As Integer = 0 To Arr.GetUpperBound(0)
                Me.Items.Add(Arr(i))
            Next
        End If
        Me.EndUpdate()
    End Sub

    ''' <summary>
    ''' Returns the first item that matches. Passing Nothing for Bh or Mc turns that test off. Under
    ''' Option Compare Text, the = comparisons ignore case.
    ''' </summary>
    Private Function Find_Index(ByVal Bh As String, ByVal Mc As String) As Integer
        For i As Integer = 0 To Me.Items.Count - 1
            If TypeOf Me.Items(i) Is Struct_BhMc Then
                Dim s As Struct_BhMc = CType(Me.Items(i), Struct_BhMc)
                If Bh IsNot Nothing AndAlso s.Bh = Bh Then Return i
                If Mc IsNot Nothing AndAlso s.Mc = Mc Then Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>按编号选中；找不到（或编号为空）则清空选择。</summary>
    Public Sub SetBh(ByVal Bh As Object)
        Dim b As String = If(Bh Is Nothing OrElse IsDBNull(Bh), "", Bh.ToString)
        Dim i As Integer = -1
        If b <> "" Then i = Find_Index(b, Nothing)
        ' Setting -1 clears the selection, but typed text can remain, so Text is cleared as well.
        Me.SelectedIndex = i
        If i < 0 Then Me.Text = ""
    End Sub

    ''' <summary>当前选中项的编号；未选中时按录入的文字（编号或名称）找，找不到为空。</summary>
    Public Function GetBh() As String
        Dim s As Struct_BhMc
        If Get_Item(s) Then Return s.Bh
        Return ""
    End Function

    Public Function GetMc() As String
        Dim s As Struct_BhMc
        If Get_Item(s) Then Return s.Mc
        Return ""
    End Function

    Private Function Get_Item(ByRef s As Struct_BhMc) As Boolean
        ' A selected item is trusted only while its name still equals the text, because the user
        ' may have typed over it after choosing.
        If Me.SelectedIndex >= 0 AndAlso TypeOf Me.SelectedItem Is Struct_BhMc AndAlso CType(Me.SelectedItem, Struct_BhMc).Mc = Me.Text Then
            s = CType(Me.SelectedItem, Struct_BhMc)
            Return True
        End If
        If Me.Text = "" Then Return False
        ' The text is looked up as a name first and then as a number. For example, typing a
        ' customer number selects the item that has that number.
        Dim i As Integer = Find_Index(Nothing, Me.Text)
        If i < 0 Then i = Find_Index(Me.Text, Nothing)
        If i < 0 Then Return False
        s = CType(Me.Items(i), Struct_BhMc)
        Return True
    End Function

    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
        ' 录入的编号或名称对上列表项时选中它（显示名称）。
        If Me.SelectedIndex < 0 AndAlso Me.Text <> "" Then
            Dim i As Integer = Find_Index(Nothing, Me.Text)
            If i < 0 Then i = Find_Index(Me.Text, Nothing)
            If i >= 0 Then Me.SelectedIndex = i
        End If
        MyBase.OnValidating(e)
    End Sub
End Class
