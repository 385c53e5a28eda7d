Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
''' <summary>
''' 类别树(表[类别]，按[顺序]排列、[类别层次]为层级)的维护与选择。
''' 项目(Set_Item_Type)如：商品、其它属性、客户、供应商、收入、费用。
''' Allow_Edit=False 时只用于选择一个类别(确定返回 OK，Get_SelectNode_Text 为所选类别)。
''' 更名时，已使用此类别的资料一起改名；已被使用的类别不能删除。
''' </summary>
Public Class frmlb
    ''' <summary>
    ''' Project name whose categories this form shows. It is written to the [项目] column on save and
    ''' used by Get_Ref to find the table that uses the categories.
    ''' </summary>
    Private Item_Type As String = ""
    ''' <summary>
    ''' True turns the form into a maintenance window with add, rename, delete and move buttons;
    ''' False makes it a picker with only OK. It must be set before the form loads, because
    ''' frmlb_Load reads it.
    ''' </summary>
    Private Edit_Flag As Boolean = False
    ''' <summary>
    ''' Filled only by BtnOk_Click in picker mode. It stays empty when the dialog is cancelled, so
    ''' callers should check for DialogResult.OK before reading Get_SelectNode_Text.
    ''' </summary>
    Private Select_Text As String = ""

    Public Sub New()
        InitializeComponent()
        SetIcon(Me)
    End Sub

    Public WriteOnly Property Set_Item_Type As String
        Set(value As String)
            ' Appending to "" turns a Nothing value into an empty string, so the later comparisons
            ' and Replace calls always get a string.
            Item_Type = "" & value
        End Set
    End Property

    Public WriteOnly Property Allow_Edit As Boolean
        Set(value As Boolean)
            Edit_Flag = value
        End Set
    End Property

    Public ReadOnly Property Get_SelectNode_Text As String
        Get
            Return Select_Text
        End Get
    End Property

    ''' <summary>各项目的类别被哪张表的哪一列使用。</summary>
    Private Function Get_Ref(ByRef Table As String, ByRef Col As String) As Boolean
        ' For a project not listed here the function returns False and leaves Table and Col
        ' unchanged. Rename then skips updating the data that uses the category, and delete skips
        ' the in-use check.
        Select Case Item_Type
            Case "商品" : Table = "新商品信息" : Col = "类别"
            Case "其它属性" : Table = "新商品信息" : Col = "其它属性"
            Case "客户" : Table = "客户信息" : Col = "类别"
            Case "供应商" : Table = "供应商信息" : Col = "类别"
            Case "收入" : Table = "其它收入" : Col = "收入类别"
            Case "费用" : Table = "费用支出" : Col = "费用类别"
            Case Else : Return False
        End Select
        Return True
    End Function

    Private Sub frmlb_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The title is the project name plus 类别, except for 其它属性, which is shown as is. For
        ' example "客户" becomes "客户类别".
        LBmain.Text = Item_Type & IIf(Item_Type = "其它属性", "", "类别")
        Me.Text = LBmain.Text
        BtnAdd_Same.Visible = Edit_Flag
        BtnAdd_Son.Visible = Edit_Flag
        BtnChg.Visible = Edit_Flag
        BtnDel.Visible = Edit_Flag
        BtnUp.Visible = Edit_Flag
        BtnDown.Visible = Edit_Flag
        ' The edit buttons and OK are shown in opposite states, so the same form works as either
        ' editor or picker.
        BtnOk.Visible = Not Edit_Flag
        ' An empty name means nothing is preselected, so Load_Tree falls back to the first root
        ' node.
        Load_Tree("")
    End Sub

    Private Sub Load_Tree(ByVal Select_Name As String)
        ' The tree is rebuilt from the stored rows for this project. Every edit handler saves and
        ' then calls this, so after each action the screen shows what is in the database.
        OC_Treeview_Load_lb(TVLB, Item_Type)
        TVLB.ExpandAll()
        ' Nodes are found by their text. Input_Name refuses a name already used anywhere in the
        ' tree, so the text identifies a single node.
        If Select_Name <> "" Then
            Dim nd As TreeNode = Find_Node(TVLB.Nodes, Select_Name)
            If nd IsNot Nothing Then TVLB.SelectedNode = nd
        End If
        ' When the wanted name is not found (for example after a failed save drops it), the first
        ' root is selected, but only if the tree has any nodes.
        If TVLB.SelectedNode Is Nothing AndAlso TVLB.Nodes.Count > 0 Then TVLB.SelectedNode = TVLB.Nodes(0)
    End Sub

    ''' <summary>把树按先序写回[类别]表(顺序从1起，类别层次从1起)。</summary>
    Private Function Save_Tree() As Boolean
        Dim L As New List(Of KeyValuePair(Of String, Integer))
        ' Starting at level 1 makes top-level categories get 类别层次 1, and each level of nesting
        ' adds one.
        Collect(TVLB.Nodes, 1, L)
        ' Delete-then-insert runs in a single transaction. If any insert throws, Rollback leaves
        ' the old rows for this project untouched.
        CNmain.BeginTransaction()
        Try
            CNmain.RunSql("delete * from [类别] where [项目]='" & Item_Type.Replace("'", "''") & "'")
            For i As Integer = 0 To L.Count - 1
                ' 顺序 is the position in the pre-order list plus one. Example: root A with child
                ' A1, then root B, gives A(1, level 1), A1(2, level 2), B(3, level 1).
                CNmain.RunSql("insert into [类别] (顺序,类别,类别层次,项目) values (" & (i + 1) & ",'" & L(i).Key.Replace("'", "''") & "'," & L(i).Value & ",'" & Item_Type.Replace("'", "''") & "')")
            Next
            CNmain.Commit()
            Return True
        Catch ex As Exception
            ' After a rollback the caller reloads from the database, which drops the change from
            ' the screen.
            CNmain.Rollback()
            MessageBox.Show("保存类别失败！" & vbCrLf & ex.Message, "提示")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Depth-first walk that adds each node before its children into the shared list L. Level is
    ''' the depth to record for the nodes of this collection.
    ''' </summary>
    Private Sub Collect(ByVal Nodes As TreeNodeCollection, ByVal Level As Integer, ByVal L As List(Of KeyValuePair(Of String, Integer)))
        For Each nd As TreeNode In Nodes
            L.Add(New KeyValuePair(Of String, Integer)(nd.Text, Level))
            Collect(nd.Nodes, Level + 1, L)
        Next
    End Sub

    Private Function Input_Name(ByVal Title As String, ByVal Sou_Name As String) As String
        Dim Frm As New frmlb_mc
        Frm.Text = Title
        Frm.TxtMc.Text = Sou_Name
        Dim Ret As String = ""
        ' Cancel leaves Ret empty. Every caller treats an empty result as "stop", so cancelling,
        ' invalid input and duplicates all end the action without a save.
        If Frm.ShowDialog() = DialogResult.OK Then Ret = OC_Str_Rules(Frm.TxtMc.Text).Trim
        Frm.Dispose()
        If Ret = "" Then Return ""
        ' A name containing a single quote or a comma is refused with a message, and nothing is
        ' saved.
        If Ret.Contains("'") Or Ret.Contains(",") Then
            MessageBox.Show("类别名称中不能有单引号或逗号！", "提示")
            Return ""
        End If
        ' The duplicate check spans the whole tree, not only the siblings. The old name itself is
        ' exempt, so renaming a node to its current text passes here, and BtnChg_Click then exits
        ' because Mc equals Sou.
        If Ret <> Sou_Name AndAlso Find_Node(TVLB.Nodes, Ret) IsNot Nothing Then
            MessageBox.Show("类别:" & Ret & " 已存在！", "提示")
            Return ""
        End If
        Return Ret
    End Function

    Private Sub BtnAdd_Same_Click(sender As Object, e As EventArgs) Handles BtnAdd_Same.Click
        Dim Mc As String = Input_Name("增加同级类别", "")
        If Mc = "" Then Exit Sub
        Dim nd As TreeNode = TVLB.SelectedNode
        ' Image index 0 is used normally and 1 when the node is selected.
        Dim NewNode As New TreeNode(Mc, 0, 1)
        NewNode.Tag = Mc
        ' With no selection the new node is appended after the last root. When a root is selected
        ' it goes right after that root. Otherwise it goes right after the selected node among
        ' that node's siblings.
        If nd Is Nothing Then
            TVLB.Nodes.Add(NewNode)
        ElseIf nd.Parent Is Nothing Then
            TVLB.Nodes.Insert(nd.Index + 1, NewNode)
        Else
            nd.Parent.Nodes.Insert(nd.Index + 1, NewNode)
        End If
        ' If the save succeeds the new node is reselected. If it fails, the reload drops the new
        ' node again.
        If Save_Tree() Then Load_Tree(Mc) Else Load_Tree("")
    End Sub

    Private Sub BtnAdd_Son_Click(sender As Object, e As EventArgs) Handles BtnAdd_Son.Click
        Dim nd As TreeNode = TVLB.SelectedNode
        If nd Is Nothing Then MessageBox.Show("请先选择一个类别！", "提示") : Exit Sub
        ' TreeNode.Level counts from 0, so Level 9 is already the tenth level. A child there would
        ' be the eleventh, so it is refused.
        If nd.Level >= 9 Then MessageBox.Show("类别最多只能有10级！", "提示") : Exit Sub
        Dim Mc As String = Input_Name("增加下级类别", "")
        If Mc = "" Then Exit Sub
        Dim NewNode As New TreeNode(Mc, 0, 1)
        NewNode.Tag = Mc
        nd.Nodes.Add(NewNode)
        If Save_Tree() Then Load_Tree(Mc) Else Load_Tree("")
    End Sub

    Private Sub BtnChg_Click(sender As Object, e As EventArgs) Handles BtnChg.Click
        Dim nd As TreeNode = TVLB.SelectedNode
        If nd Is Nothing Then MessageBox.Show("请先选择一个类别！", "提示") : Exit Sub
        Dim Sou As String = nd.Text
        Dim Mc As String = Input_Name("类别更名", Sou)
        ' A cancelled, invalid or unchanged name stops here, before anything is written.
        If Mc = "" Or Mc = Sou Then Exit Sub
        nd.Text = Mc
        nd.Tag = Mc
        ' The category table is saved first. The rows that use the category are updated only after
        ' that save works; if it fails, the reload restores the old text.
        If Not Save_Tree() Then Load_Tree("") : Exit Sub
        Dim T As String = "", C As String = ""
        ' The rename is carried over to every row in the table that uses the category where the
        ' column equals the old name. If this update fails only a message is shown; the category
        ' itself stays renamed.
        If Get_Ref(T, C) Then
            Try
                ' Example for 商品: renaming 上衣 to 外套 runs update [新商品信息] set [类别]='外套' where
                ' [类别]='上衣'.
                CNmain.RunSql("update [" & T & "] set [" & C & "]='" & Mc.Replace("'", "''") & "' where [" & C & "]='" & Sou.Replace("'", "''") & "'")
            Catch ex As Exception
                MessageBox.Show("更新使用此类别的资料失败！" & vbCrLf & ex.Message, "提示")
            End Try
        End If
        Load_Tree(Mc)
    End Sub

    Private Sub BtnDel_Click(sender As Object, e As EventArgs) Handles BtnDel.Click
        Dim nd As TreeNode = TVLB.SelectedNode
        If nd Is Nothing Then MessageBox.Show("请先选择一个类别！", "提示") : Exit Sub
        ' Names collects the selected node and all its descendants. The level values are not used
        ' by the check that follows.
        Dim Names As New List(Of KeyValuePair(Of String, Integer))
        Names.Add(New KeyValuePair(Of String, Integer)(nd.Text, 0))
        Collect(nd.Nodes, 1, Names)
        Dim T As String = "", C As String = ""
        ' Only projects that Get_Ref knows are checked for use; any other project goes straight to
        ' the confirmation.
        If Get_Ref(T, C) Then
            Dim dr As OleDbDataReader = Nothing
            Try
                For Each kv In Names
                    ' Fetching at most one row is enough to tell whether the name is in use. The
                    ' first name found in use cancels the whole delete, so a subtree is removed
                    ' only if none of its names are used.
                    CNmain.RunSql("select top 1 [" & C & "] from [" & T & "] where [" & C & "]='" & kv.Key.Replace("'", "''") & "'", dr)
                    Dim Used As Boolean = dr.HasRows
                    ' The reader is closed and cleared on each pass, so the Finally block only
                    ' closes a reader that is still open when an exception is thrown.
                    dr.Close() : dr = Nothing
                    If Used Then
                        MessageBox.Show("类别:" & kv.Key & " 已被使用，不能删除！", "提示")
                        Exit Sub
                    End If
                Next
            Finally
                If dr IsNot Nothing Then dr.Close()
            End Try
        End If
        If MessageBox.Show("您确认要删除类别:" & nd.Text & IIf(nd.Nodes.Count > 0, " 及其所有下级类别", "") & " 吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        ' Removing the node also removes its subtree. Save_Tree then rewrites the table without
        ' those names.
        nd.Remove()
        Save_Tree()
        Load_Tree("")
    End Sub

    Private Sub Move_Node(ByVal Fx As Integer)
        Dim nd As TreeNode = TVLB.SelectedNode
        If nd Is Nothing Then Exit Sub
        ' The move happens within the node's own siblings: the root collection for a top-level
        ' node, otherwise the parent's children.
        Dim Coll As TreeNodeCollection = IIf(nd.Parent Is Nothing, TVLB.Nodes, nd.Parent.Nodes)
        Dim NewIndex As Integer = nd.Index + Fx
        ' Moving the first node up or the last node down does nothing.
        If NewIndex < 0 Or NewIndex >= Coll.Count Then Exit Sub
        ' NewIndex still holds after the Remove. Example: with 3 siblings, moving index 1 down
        ' removes it (2 left) and inserts it at 2, which makes it the last node.
        Coll.Remove(nd)
        Coll.Insert(NewIndex, nd)
        ' The text is captured so Load_Tree can reselect the moved node after rebuilding the tree.
        Dim Mc As String = nd.Text
        Save_Tree()
        Load_Tree(Mc)
    End Sub

    Private Sub BtnUp_Click(sender As Object, e As EventArgs) Handles BtnUp.Click
        Move_Node(-1)
    End Sub

    Private Sub BtnDown_Click(sender As Object, e As EventArgs) Handles BtnDown.Click
        Move_Node(1)
    End Sub

    ''' <summary>
    ''' DoubleClick is wired here too. In edit mode it is ignored, so double-clicking a node in the
    ''' maintenance window does not close it.
    ''' </summary>
    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click, TVLB.DoubleClick
        If Edit_Flag Then Exit Sub
        If TVLB.SelectedNode Is Nothing Then MessageBox.Show("请先选择一个类别！", "提示") : Exit Sub
        Select_Text = TVLB.SelectedNode.Text
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub TVLB_KeyDown(sender As Object, e As KeyEventArgs) Handles TVLB.KeyDown
        ' Enter behaves like OK, with the same checks. The event argument is passed as Nothing
        ' because BtnOk_Click does not read it.
        If e.KeyCode = Keys.Enter Then BtnOk_Click(sender, Nothing)
    End Sub

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        ' Setting DialogResult closes a modal dialog. Select_Text is left as it was.
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
