Option Compare Text
Imports WindowsApplication1.MyInData.Mdl_导入数据
Imports WindowsApplication1.MyVal.Mdl_全局常量

Partial Public Class Frmjh
    ''' <summary>
    ''' 把导入缓冲区（IN_spbh、IN_SL、IN_DJ、IN_ZK 等，0..IN_Rec_num）中的商品加入进货单表格
    ''' 单价为 Con_NotVal 时取供应商的进货单价，折扣为 Con_NotVal 时为1
    ''' </summary>
    ''' <param name="Prompt_Flag">有商品加入失败时是否提示</param>
    ''' <param name="Check_Samp_Flag">是否检查停用商品和表格中的相同商品</param>
    ''' <returns>至少加入了一行时返回 True</returns>
    Public Function IN_Add_SP(ByVal Prompt_Flag As Boolean, ByVal Check_Samp_Flag As Boolean) As Boolean
        ' Returns False at once when there is no item array or the buffer count is below 0.
        ' IN_Rec_num is the last index, so a value of 2 means three rows.
        If IN_Rec_num < 0 OrElse IN_spbh Is Nothing Then Return False
        Dim Ok_Num As Integer = 0
        Dim Err_List As New List(Of String)
        Dim Cls_SP As New Class_SP
        For r As Integer = 0 To IN_Rec_num
            Dim F As _Ret_Input_Val = Nothing
            F.spbh = In_Str(IN_spbh, r)
            ' Rows with a blank item code are skipped and counted neither as added nor as failed.
            If F.spbh = "" Then Continue For
            F.Ys = In_Str(IN_ys, r)
            F.Cm = In_Str(IN_cm, r)
            F.sl = In_Dec(IN_SL, r, 0)
            F.Dj = In_Dec(IN_DJ, r, Con_NotVal)
            ' One Class_SP instance is created before the loop and reused for every row's supplier
            ' price lookup.
            If F.Dj = Con_NotVal Then F.Dj = Cls_SP.Get_Gys_dj(F.spbh, Uc_Gys1.GetBh, "进货价")
            F.Zk = In_Dec(IN_ZK, r, Con_NotVal)
            If F.Zk = Con_NotVal Then F.Zk = 1
            F.Bz = ""
            ' Check_Samp_Flag is passed negated as the second argument. A row that Add_row rejects
            ' has its item code collected for the prompt.
            If Add_row(F, Not Check_Samp_Flag, False) Then
                Ok_Num += 1
            Else
                Err_List.Add(F.spbh)
            End If
        Next
        If Prompt_Flag AndAlso Err_List.Count > 0 Then
            MessageBox.Show("以下商品没有加入进货单：" & vbCrLf & String.Join(",", Err_List.ToArray), "提示")
        End If
        Return Ok_Num > 0
    End Function

    Private Function In_Str(ByVal Arr As Object, ByVal i As Integer) As String
        Try
            ' A missing array, an index past its upper bound, a null or DBNull value, or any
            ' exception all give an empty string, so a shorter optional array just leaves that
            ' field blank.
            If Arr Is Nothing OrElse i > Arr.GetUpperBound(0) Then Return ""
            Dim v As Object = Arr(i)
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Return v.ToString
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Function In_Dec(ByVal Arr As Object, ByVal i As Integer, ByVal Def As Decimal) As Decimal
        Try
            If Arr Is Nothing OrElse i > Arr.GetUpperBound(0) Then Return Def
            Dim v As Object = Arr(i)
            ' Non-numeric text also falls back to Def. For example, "abc" in IN_DJ yields
            ' Con_NotVal, which IN_Add_SP then replaces with the supplier price.
            If v Is Nothing OrElse IsDBNull(v) OrElse Not IsNumeric(v) Then Return Def
            Return CDec(v)
        Catch ex As Exception
            Return Def
        End Try
    End Function
End Class
