Option Compare Text
Namespace MyProg
Partial Module Mdl_公共子程序

    ''' <summary>
    ''' 取汉字拼音首字母（用于拼音编号）：按 GB2312 一级汉字的区位码范围查首字母，
    ''' 字母与数字照原样（大写）保留，查不到的字符略过。
    ''' </summary>
    Public Function Get_Py(ByVal Str As Object) As String
        If Str Is Nothing OrElse IsDBNull(Str) Then Return ""
        Dim Areas() As Integer = {45217, 45253, 45761, 46318, 46826, 47010, 47297, 47614, 48119, 49062, 49324, 49896, 50371, 50614, 50622, 50906, 51387, 51446, 52218, 52698, 52980, 53689, 54481}
        Dim Letters As String = "ABCDEFGHJKLMNOPQRSTWXYZ"
        Dim Gb As System.Text.Encoding = System.Text.Encoding.GetEncoding(936)
        Dim Ret As New System.Text.StringBuilder
        ' Characters are taken one at a time, so a two-character input like "a张" produces at most
        ' two letters.
        For Each C As Char In Str.ToString
            Dim B() As Byte = Gb.GetBytes(C.ToString)
            If B.Length = 1 Then
                If Char.IsLetterOrDigit(C) Then Ret.Append(Char.ToUpper(C))
                Continue For
            End If
            ' The two GBK bytes form one number with the first byte high. Example: bytes 176 and
            ' 161 give 176*256+161 = 45217, the first start in Areas.
            Dim Code As Integer = CInt(B(0)) * 256 + B(1)
            ' Two-byte characters below the first start or above the upper limit add nothing to
            ' the result.
            If Code < Areas(0) Or Code > 55289 Then Continue For
            ' The scan runs from the end and stops at the first start that is not above Code.
            ' Example: 45300 passes 45761 and stops at 45253, index 1, which appends "B".
            For i As Integer = Areas.Length - 1 To 0 Step -1
                If Code >= Areas(i) Then Ret.Append(Letters(i)) : Exit For
            Next
        Next
        Return Ret.ToString
    End Function

    ''' <summary>
    ''' 计算录入框中的算式（如 3*12+5）；算不出时原样返回。
    ''' </summary>
    Public Function CmpGs(ByVal Gs As String) As Object
        Try
            ' DataTable.Compute evaluates the text as a data-column expression. "3*12+5" returns
            ' the number 41, not a string.
            Dim R As Object = New DataTable().Compute(Gs, "")
            If IsDBNull(R) Then Return Gs
            Return R
        Catch ex As Exception
            Return Gs
        End Try
    End Function

    ''' <summary>本机已安装的打印机名称</summary>
    Public Function Get_PrinterList() As String()
        Dim Ret As New List(Of String)
        For Each PrnName As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            Ret.Add(PrnName)
        Next
        Return Ret.ToArray
    End Function

    ''' <summary>本机默认打印机名称</summary>
    Public Function Get_Default_Printer() As String
        Return New System.Drawing.Printing.PrinterSettings().PrinterName
    End Function

    ''' <summary>
    ''' 按录入的款号查找商品档案中的款号：没有录入返回 Nothing；没有找到返回 ""；
    ''' 只有一个（或完全相同的）款号直接返回；多个时让用户选择，取消返回 "无选择"。
    ''' </summary>
    Public Function Select_Simp_Khao(ByVal Ywlx As String, ByVal Select_Mode As String, ByVal Khao As String, ByVal CK As String) As String
        If Khao = "" Then Return Nothing
        Dim Rd As OleDb.OleDbDataReader = Nothing
        Dim List As New List(Of String)
        Try
            ' The quoted text is matched anywhere inside 款号, with single quotes doubled to keep it
            ' one SQL literal.
            CNmain.RunSql("select distinct [款号] from [新商品信息] where [款号] like '%" & Replace(Khao, "'", "''") & "%' order by [款号]", Rd)
            While Rd.Read
                List.Add(OC_DbFiledVal_Ret_StrVal(Rd("款号")))
            End While
        Finally
            If Not IsNothing(Rd) Then Rd.Close()
        End Try
        If List.Count = 0 Then Return ""
        ' An exact match wins even when several rows match. Under Option Compare Text, the match
        ' ignores case.
        For Each K As String In List
            If K = Khao Then Return K
        Next
        If List.Count = 1 Then Return List(0)
        Dim F As New frmselect_cmb
        F.Text = "选择款号"
        F.cmbmc.Items.AddRange(List.ToArray)
        F.cmbmc.SelectedIndex = 0
        ' Cancel returns "无选择", so callers can tell it apart from "" (no match) and Nothing (no
        ' input).
        If F.ShowDialog() <> DialogResult.OK Then Return "无选择"
        Return F.cmbmc.Text
    End Function

End Module
End Namespace
