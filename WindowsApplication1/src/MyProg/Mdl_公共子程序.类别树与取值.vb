Option Compare Text

Imports System.Data.OleDb
Imports AopSdk
Imports WindowsApplication1.MyVal

Namespace MyProg
Partial Module Mdl_公共子程序

    ''' <summary>
    ''' Reads the 类别 table and turns it into quoted, comma-separated category lists for SQL IN
    ''' clauses and into TreeView nodes. It treats rows ordered by 顺序 as a depth-first listing in
    ''' which 类别层次 is each row's depth. The tree helpers also colour the default product category
    ''' named by Loc_Str_Default_SPLB. The rest of the module cleans user text and bumps the
    ''' trailing number of a code. It also converts DBNull or bad field values to empty, zero, False
    ''' or OC_Min_Date, and checks TextBox entries: non-numeric input goes once through CmpGs, then
    ''' a range check against OC_Max_Val and OC_Min_Val, then a rewrite in a format chosen by kind.
    ''' Option Compare Text makes = and &lt;&gt; on strings in this module ignore case.
    ''' </summary>
    Public Function OC_Get_lb_Son(LbName As String, Item_Type As String) As String
        OC_Get_lb_Son = ""

        ' The result always starts with the quoted name itself, so an empty Item_Type, a category
        ' list with no rows or a name that is not found all yield just 'LbName'.
        Dim Str As String = "'" & LbName & "'"
        If Item_Type = "" Then
            OC_Get_lb_Son = Str
            Exit Function
        End If

        Dim DR As OleDbDataReader = Nothing
        Try
            ' Rows come in 顺序 order, so each category is followed directly by its descendants,
            ' which have a larger 类别层次.
            Call CNmain.RunSql("select [类别],[类别层次] from [类别] where [项目]='" & Item_Type.Replace("'", "''") & "' order by [顺序]", DR)
            If Not DR.HasRows Then
                OC_Get_lb_Son = Str
                Exit Function
            End If

            Dim le_grade As Integer = -1
            Dim Is_Find As Boolean = False

            ' Example: rows A(1), A1(2), A1a(3), B(1) with LbName A give 'A','A1','A1a'; the scan
            ' stops at B because level 1 is not deeper than A's level.
            Do While DR.Read
                If Not Is_Find Then
                    If DR("类别").ToString().ToLower() = LbName.ToLower() Then
                        le_grade = CInt(DR("类别层次"))
                        Is_Find = True
                    End If
                Else
                    If CInt(DR("类别层次")) <= le_grade Then Exit Do
                    Str = Str & ",'" & DR("类别").ToString() & "'"
                End If
            Loop

            If Microsoft.VisualBasic.Right(Str, 1) = "," Then Str = Microsoft.VisualBasic.Left(Str, Str.Length - 1)
            OC_Get_lb_Son = Str
        Catch ex As Exception
            Return Str
        Finally
            ' Finally closes the reader on every path, including the Exit Function returns inside
            ' the Try and the Catch, which returns the list gathered so far.
            If Not IsNothing(DR) Then DR.Close()
        End Try
    End Function

    ''' <summary>
    ''' Unlike OC_Get_lb_Son, the named category itself is not included, and an empty string comes
    ''' back when nothing matches.
    ''' </summary>
    Public Function OC_Get_lb_First(LbName As String, Item_Type As String) As String
        OC_Get_lb_First = ""

        Dim Str As String = ""
        If Item_Type = "" Then
            OC_Get_lb_First = Str
            Exit Function
        End If

        Dim DR As OleDbDataReader = Nothing
        Try
            ' An empty LbName lists every top-level (类别层次=1) category of the item type.
            If LbName = "" Then
                Call CNmain.RunSql("select [类别],[类别层次] from [类别] where [项目]='" & Item_Type.Replace("'", "''") & "' and 类别层次=1 order by [顺序]", DR)
                If Not DR.HasRows Then
                    OC_Get_lb_First = ""
                    Exit Function
                End If
                Do While DR.Read
                    Str = Str & ",'" & DR("类别").ToString() & "'"
                Loop
                ' Each entry is appended as ,'x', so Trim removes the leading comma.
                Str = Str.Trim(","c)
                OC_Get_lb_First = Str
                Exit Function
            End If
            Call CNmain.RunSql("select [类别],[类别层次] from [类别] where [项目]='" & Item_Type.Replace("'", "''") & "' order by [顺序]", DR)
            If Not DR.HasRows Then
                OC_Get_lb_First = Str
                Exit Function
            End If
            Dim Is_Find As Boolean = False
            Dim le_grade As Integer = -1

            Do While DR.Read
                If Not Is_Find Then
                    If DR("类别").ToString().ToLower() = LbName.ToLower() Then
                        le_grade = CInt(DR("类别层次"))
                        ' le_grade now holds the child level, one below the found category.
                        le_grade = le_grade + 1
                        Is_Find = True
                    End If
                Else
                    ' Example: rows A(1), A1(2), A1a(3), A2(2), B(1) with LbName A give 'A1','A2';
                    ' A1a is deeper and skipped, and B, back at A's level, ends the scan.
                    If CInt(DR("类别层次")) < le_grade Then Exit Do
                    If CInt(DR("类别层次")) > le_grade Then Continue Do
                    Str = Str & ",'" & DR("类别").ToString() & "'"
                End If
            Loop
            Str = Str.Trim(","c)
            OC_Get_lb_First = Str
        Catch ex As Exception
            Return Str
        Finally
            If Not IsNothing(DR) Then DR.Close()
        End Try
    End Function

    ''' <summary>
    ''' Quotes, tabs, carriage returns and line feeds are removed, and ASCII square brackets and
    ''' parentheses become full-width ones, so a'[1](x) becomes a【1】（x）.
    ''' </summary>
    Public Function OC_Str_Rules(ByVal Str As String) As String
        Str = Str.Replace("'", "")
        Str = Str.Replace("""", "")
        Str = Str.Replace(Chr(9), "")
        Str = Str.Replace(Chr(13), "")
        Str = Str.Replace(Chr(10), "")
        Str = Str.Replace(Chr(9), "")

        Str = Str.Replace("[", "【")
        Str = Str.Replace("]", "】")
        Str = Str.Replace("(", "（")
        Str = Str.Replace(")", "）")
        Return Str
    End Function

    ''' <summary>
    ''' 表格中 ColName 列的单元格编辑结束时，按 OC_Str_Rules 规范其中的文字。输入的文字在
    ''' CellValidating 之后才写入单元格，所以在 CellEndEdit 里再规范一次。
    ''' </summary>
    Public Sub Dgv_Cell_Str_Rules(ByVal Dgv As DataGridView, ByVal e As DataGridViewCellEventArgs, ByVal ColName As String)
        If Dgv.Columns(e.ColumnIndex).Name.ToUpper <> ColName.ToUpper Then Exit Sub
        ' Concatenating with an empty string turns a Nothing cell value into empty text before
        ' cleanup.
        Dim V As String = "" & Dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
        ' The cell is written only when cleanup changed the text, so an unchanged cell is not
        ' assigned again.
        If Not V.Equals(OC_Str_Rules(V)) Then Dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = OC_Str_Rules(V)
    End Sub

    ''' <summary>
    ''' Same cleanup as OC_Str_Rules except that tabs and line breaks are kept, so multi-line text
    ''' survives.
    ''' </summary>
    Public Function OC_Str_Rules_BZ(ByVal Str As String) As String
        Str = Str.Replace("'", "")
        Str = Str.Replace("""", "")

        Str = Str.Replace("[", "【")
        Str = Str.Replace("]", "】")
        Str = Str.Replace("(", "（")
        Str = Str.Replace(")", "）")


        Return Str
    End Function

    Public Function OC_Bh_Add_1(ByVal Bh As String) As String
        Dim i As Long, C As String
        Dim j As Long
        Dim Ret As String
        Try
            Ret = Bh
            If Ret = "" Then Return Ret

            C = ""
            ' Scanning from the right, i stops at the first non-digit; when every character is a
            ' digit the loop finishes with i = Length + 1.
            For i = 1 To Bh.Length
                C = Bh.Substring(CInt(Bh.Length - i), 1)
                If Asc(C) > 57 Or Asc(C) < 48 Then Exit For
            Next
            ' With no trailing digit (i = 1) the code comes back unchanged.
            If i > 1 Then
                C = ""
                For j = 1 To i - 1
                    C = C & "0"
                Next
                ' Example: XS0099 stops at S with i = 5, so four digits are bumped: prefix XS,
                ' 99+1 formatted with 0000, giving XS0100. A999 gives A1000, because the zero mask
                ' only sets a minimum width.
                Ret = Bh.Substring(0, CInt(Bh.Length - i + 1))
                Ret = Ret & (CInt(Bh.Substring(CInt(Bh.Length - i + 1), CInt(i - 1))) + 1).ToString(C)
            End If
            OC_Bh_Add_1 = Ret
        Catch ex As Exception
            ' A digit run too large for CInt throws, and an empty string is returned.
            OC_Bh_Add_1 = ""
        End Try
    End Function

    Public Sub OC_Treeview_Load_lb(TVLB As TreeView, Item_Type As String)
        If Item_Type = "" Then Exit Sub


        ' An empty Item_Type returns before Clear, so the tree keeps its current nodes.
        TVLB.Nodes.Clear()

        Dim DR As OleDbDataReader = Nothing
        Try
            Call CNmain.RunSql("select 类别层次,类别 from [类别] where [项目]='" & Item_Type.Replace("'", "''") & "' order by [顺序]", DR)

            ' NodeN holds the last node added at level N, and a row at level N+1 is attached under
            ' it, which relies on the 顺序 order putting children after their parent. Levels outside
            ' 1 to 10 match no Case and are skipped.
            Dim Node1 As New TreeNode
            Dim Node2 As New TreeNode
            Dim Node3 As New TreeNode
            Dim Node4 As New TreeNode
            Dim Node5 As New TreeNode
            Dim Node6 As New TreeNode
            Dim Node7 As New TreeNode
            Dim Node8 As New TreeNode
            Dim Node9 As New TreeNode
            Dim Node10 As New TreeNode


            Dim kk As Integer
            Do While DR.Read
                kk = CInt(DR("类别层次"))
                Select Case kk
                    Case 1
                        ' Key and Tag are both the category name; image indexes 0 and 1 are the
                        ' normal and selected images.
                        Node1 = TVLB.Nodes.Add(DR("类别").ToString(), DR("类别").ToString(), 0, 1)
                        Node1.Tag = DR("类别").ToString()
                        Default_SPLB_Set_Style(Node1, Item_Type)

                    Case 2
                        Node2 = Node1.Nodes.Add(DR("类别").ToString(), DR("类别").ToString(), 0, 1)
                        Node2.Tag = DR("类别").ToString()
                        Default_SPLB_Set_Style(Node2, Item_Type)

                    Case 3
                        Node3 = Node2.Nodes.Add(DR("类别").ToString(), DR("类别").ToString(), 0, 1)
                        Node3.Tag = DR("类别").ToString()
                        Default_SPLB_Set_Style(Node3, Item_Type)

                    Case 4
                        Node4 = Node3.Nodes.Add(DR("类别").ToString(), DR("类别").ToString(), 0, 1)
                        Node4.Tag = DR("类别").ToString()
                        Default_SPLB_Set_Style(Node4, Item_Type)

                    Case 5
                        Node5 = Node4.Nodes.Add(DR("类别").ToString(), DR("类别").ToString(), 0, 1)
                        Node5.Tag = DR("类别").ToString()
                        Default_SPLB_Set_Style(Node5, Item_Type)

                    Case 6
                        Node6 = Node5.Nodes.Add(DR("类别").ToString(), DR("类别").ToString(), 0, 1)
                        Node6.Tag = DR("类别").ToString()
                        Default_SPLB_Set_Style(Node6, Item_Type)

                    Case 7
                        Node7 = Node6.Nodes.Add(DR("类别").ToString(), DR("类别").ToString(), 0, 1)
                        Node7.Tag = DR("类别").ToString()
                        Default_SPLB_Set_Style(Node7, Item_Type)

                    Case 8
                        Node8 = Node7.Nodes.Add(DR("类别").ToString(), DR("类别").ToString(), 0, 1)
                        Node8.Tag = DR("类别").ToString()
                        Default_SPLB_Set_Style(Node8, Item_Type)

                    Case 9
                        Node9 = Node8.Nodes.Add(DR("类别").ToString(), DR("类别").ToString(), 0, 1)
                        Node9.Tag = DR("类别").ToString()
                        Default_SPLB_Set_Style(Node9, Item_Type)

                    Case 10
                        Node10 = Node9.Nodes.Add(DR("类别").ToString(), DR("类别").ToString(), 0, 1)
                        Node10.Tag = DR("类别").ToString()
                        Default_SPLB_Set_Style(Node10, Item_Type)
                End Select
            Loop
        Catch ex As Exception
            ' Nodes added before the error stay in the tree.
            MessageBox.Show("装入类别失败！" & vbNewLine & ex.Message)
            Exit Sub
        Finally
            If Not IsNothing(DR) Then DR.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Searches depth-first and ignores case, returning the first match in pre-order, or Nothing
    ''' when no node matches.
    ''' </summary>
    Public Function Find_Node(ByVal Node_Coll As TreeNodeCollection, ByVal Find_Text As String) As TreeNode

        For Each nd As TreeNode In Node_Coll
            If nd.Text.ToUpper = Find_Text.ToUpper Then Return nd
            Dim Found As TreeNode = Find_Node(nd.Nodes, Find_Text)
            If Not IsNothing(Found) Then Return Found
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The node is found by the current value of Loc_Str_Default_SPLB, so this has to run while
    ''' that value still names the node to reset to black.
    ''' </summary>
    Public Sub Default_SPLB_Cls_Style(ByRef TVLB As TreeView, Item_Type As String)
        If Item_Type <> "商品" Then Exit Sub
        If Loc_Str_Default_SPLB = "" Then
            Exit Sub
        End If
        Dim Node As TreeNode = Find_Node(TVLB.Nodes, Loc_Str_Default_SPLB)
        If Not IsNothing(Node) Then Node.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Called for each node as OC_Treeview_Load_lb adds it; under Option Compare Text the name
    ''' match ignores case.
    ''' </summary>
    Public Sub Default_SPLB_Set_Style(ByRef Node As TreeNode, Item_Type As String)
        If Item_Type <> "商品" Then Exit Sub
        If Node.Text = Loc_Str_Default_SPLB Then Node.ForeColor = Color.Red
    End Sub

    ''' <summary>
    ''' Only top-level nodes are searched; a match deeper in the tree still returns False.
    ''' </summary>
    Public Function OC_Treeview_Select_Text(TVLB As TreeView, Find_Node_Text As String) As Boolean
        Dim I As Integer
        For I = 0 To TVLB.Nodes.Count - 1
            If TVLB.Nodes(I).Text = Find_Node_Text Then
                TVLB.SelectedNode = TVLB.Nodes(I)
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' 会员类别 rows become a flat list of root nodes; a read error is swallowed, and whatever nodes
    ''' were added stay.
    ''' </summary>
    Public Sub OC_Treeview_Load_hylb(TVLB As TreeView)
        TVLB.Nodes.Clear()
        Dim DR As OleDbDataReader = Nothing
        Try
            Call CNmain.RunSql("select * from [会员类别] ", DR)
            Dim Node As New TreeNode
            Do While DR.Read
                Select Case 1
                    Case 1
                        Node = TVLB.Nodes.Add(DR("类别名称").ToString(), DR("类别名称").ToString(), 0, 1)
                        Node.Tag = DR("类别名称").ToString()
                End Select
            Loop
        Catch ex As Exception
            Exit Sub
        Finally
            If Not IsNothing(DR) Then DR.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The DbFiledVal converters map DBNull to an empty or zero-like value so callers can read
    ''' nullable fields without checking.
    ''' </summary>
    Public Function OC_DbFiledVal_Ret_StrVal(ByVal V As Object) As String
        If IsDBNull(V) Then
            Return ""
        Else
            Return CStr(V)
        End If
    End Function

    ''' <summary>
    ''' CInt rounds halves to even (2.5 gives 2, 3.5 gives 4); a number outside Integer range throws
    ''' into the Catch, so 3000000000 gives 0.
    ''' </summary>
    Public Function OC_DbFiledVal_Ret_IntegetVal(ByVal V As Object) As Integer
        If IsDBNull(V) Then
            Return 0
        Else
            Try
                If IsNumeric(V) Then
                    Return CInt(V)
                Else
                    Return 0
                End If
            Catch ex As Exception
                Return 0
            End Try
        End If
    End Function


    Public Function OC_DbFiledVal_Ret_LongVal(ByVal V As Object) As Long
        If IsDBNull(V) Then
            Return 0
        Else
            Try
                If IsNumeric(V) Then
                    Return CLng(V)
                Else
                    Return 0
                End If
            Catch ex As Exception
                Return 0
            End Try
        End If
    End Function

    ''' <summary>
    ''' CBool takes numbers (non-zero is True) and True/False text; any other text throws and gives
    ''' False.
    ''' </summary>
    Public Function OC_DbFiledVal_Ret_BooleanVal(ByVal V As Object) As Boolean
        If IsDBNull(V) Then
            Return False
        Else
            Try
                Return CBool(V)
            Catch ex As Exception
                Return False
            End Try
        End If
    End Function


    Public Function OC_DbFiledVal_Ret_DecimalVal(ByVal V As Object) As Decimal
        If IsDBNull(V) Then
            Return 0
        Else
            Try
                If IsNumeric(V) Then
                    Return CDec(V)
                Else
                    Return 0
                End If
            Catch ex As Exception
                Return 0
            End Try
        End If
    End Function

    ''' <summary>
    ''' DBNull and non-dates become OC_Min_Date, and every result is passed through
    ''' OC_format_DateTime text, so it keeps only what that format writes.
    ''' </summary>
    Public Function OC_DbFiledVal_Ret_DateVal(ByVal V As Object) As Date
        If IsDBNull(V) Then
            Return CDate(OC_Min_Date.ToString(OC_format_DateTime))

        Else
            If IsDate(V) Then
                Dim Dt As Date
                Dt = CDate(V)
                Return CDate(Dt.ToString(OC_format_DateTime))
            Else
                Return CDate(OC_Min_Date.ToString(OC_format_DateTime))
            End If
        End If
    End Function

    ''' <summary>
    ''' Compares the combo box's current Text, ignoring case, with each item; on a match the text is
    ''' rewritten in the item's own spelling, so abc becomes ABC when ABC is the item.
    ''' </summary>
    Public Function OC_Cmb_val_ExistAndSetValAndRetTrue_NoexistRetFalse(ByRef cmb As ComboBox, Val As String) As Boolean
        Dim I As Integer
        For I = 0 To cmb.Items.Count - 1
            If cmb.Text.ToUpper = cmb.Items(I).ToString.ToUpper Then
                cmb.Text = cmb.Items(I).ToString
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' NoCheck_RowNum leaves one row out of the check; the default -1 matches no row index, so
    ''' every row is checked. Values are compared without case.
    ''' </summary>
    Public Function Is_Exist_Dgv_Have_Val(ByRef Dgv As DataGridView, Colname As String, Val As String, Optional NoCheck_RowNum As Integer = -1) As Boolean
        For Each R As DataGridViewRow In Dgv.Rows
            If R.Index = NoCheck_RowNum Then Continue For
            If R.Cells(Colname).Value.ToString().ToUpper = Val.ToUpper Then Return True
        Next
        Return False
    End Function


    ''' <summary>
    ''' The four wrappers only choose the kind; 单价 matches no Case and falls through to the
    ''' LOA_Str_dj_xsd format.
    ''' </summary>
    Public Function Check_TextBox_To_DjJe(ByRef T As TextBox) As Boolean
        Return Check_TextBox_To_DjJe_Or_SL_Or_ZK(T, "单价")
    End Function

    Public Function Check_TextBox_To_Decimal(ByRef T As TextBox) As Boolean
        Return Check_TextBox_To_DjJe_Or_SL_Or_ZK(T, "小数")
    End Function

    Public Function Check_TextBox_To_Integer(ByRef T As TextBox) As Boolean
        Return Check_TextBox_To_DjJe_Or_SL_Or_ZK(T, "整数")
    End Function

    Public Function Check_TextBox_To_ZK(ByRef T As TextBox) As Boolean
        Return Check_TextBox_To_DjJe_Or_SL_Or_ZK(T, "折扣")
    End Function

    ''' <summary>
    ''' A non-numeric text is replaced once by the result of CmpGs; if that is still not numeric the
    ''' user is told and False is returned, so the loop runs at most twice.
    ''' </summary>
    Private Function Cmp_Val(ByRef T As TextBox) As Boolean
        Dim I As Integer
        Do While Not IsNumeric(T.Text)
            I = I + 1
            If I = 1 Then
                T.Text = CStr(CmpGs(T.Text))
            Else
                MsgBox("不是数值，录入有误！", MsgBoxStyle.Critical)
                Return False
            End If
        Loop
        Return True
    End Function

    Private Function Check_TextBox_To_DjJe_Or_SL_Or_ZK(ByRef T As TextBox, Ret_Val_Type As String) As Boolean
        If Not Cmp_Val(T) Then Return False
        Dim j As Decimal = CDec(T.Text)
        ' The range check applies to every kind before any formatting.
        If j > OC_Max_Val Or j < OC_Min_Val Then
            MsgBox("录入的值过大或过小，请检查！", MsgBoxStyle.Critical)
            Return False
        End If

        Select Case Ret_Val_Type
            Case "小数"
                T.Text = j.ToString(OC_format_Num)
            Case "折扣"
                ' A discount that fails Check_Zk_validate_Flag returns False without reformatting
                ' the text.
                If Not Check_Zk_validate_Flag(j) Then
                    Return False
                Else
                    T.Text = j.ToString(OC_format_ZK_Xsd)
                    Return True
                End If
            Case "整数"
                Dim tmp_Val As Integer
                Try
                    tmp_Val = 0
                    ' Convert.ToInt32 rounds halves to even, so 2.5 becomes 2; a failed conversion
                    ' writes 0.
                    tmp_Val = Convert.ToInt32(j)
                    T.Text = tmp_Val.ToString
                Catch ex As Exception
                    T.Text = "0"
                End Try
            Case Else
                T.Text = j.ToString(LOA_Str_dj_xsd)
        End Select
        Return True
    End Function

    ''' <summary>
    ''' The scan stops at the first Nothing slot and returns False, treating it as the end of the
    ''' filled part; Select_Dgv_Rows starts its array as one Nothing slot and relies on this.
    ''' </summary>
    Public Function Check_arr_samp_strval(arr() As String, Find_Strval As String) As Boolean
        If arr Is Nothing Then Return False
        Dim I As Integer
        For I = 0 To arr.GetUpperBound(0)
            If IsNothing(arr(I)) Then Return False
            If arr(I).ToUpper = Find_Strval.ToUpper Then Return True
        Next
        Return False
    End Function

    Public Function Check_arr_samp_Intval(arr() As Integer, Find_Intval As Integer) As Boolean
        If arr Is Nothing Then Return False
        Dim I As Integer
        For I = 0 To arr.GetUpperBound(0)
            If IsNothing(arr(I)) Then Return False
            If arr(I) = Find_Intval Then Return True
        Next
        Return False
    End Function


    ''' <summary>
    ''' Returns the index of the first row whose ColName text matches, ignoring case, or -1; a
    ''' DBNull cell reads as empty text.
    ''' </summary>
    Public Function Check_DT_samp_StrVal(ByRef DT As DataTable, ColName As String, Find_Strval As String) As Integer
        If DT Is Nothing Then Return -1
        Dim I As Integer
        For I = 0 To DT.Rows.Count - 1
            If DT.Rows(I)(ColName).ToString.ToUpper = Find_Strval.ToUpper Then Return I
        Next
        Return -1
    End Function


    ''' <summary>
    ''' Matches the items' text, ignoring case; Fill_Uc_Find_windows_Kh uses it to select 所有门店 only
    ''' when that item is in the list.
    ''' </summary>
    Public Function Check_CMB_samp_strval(ByRef cmb As ComboBox, Find_Strval As String) As Boolean
        Dim I As Integer
        For I = 0 To cmb.Items.Count - 1
            If cmb.Items(I).ToString.ToUpper = Find_Strval.ToUpper Then Return True
        Next
        Return False
    End Function

End Module
End Namespace
