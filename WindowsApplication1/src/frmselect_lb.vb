Option Compare Text
Imports WindowsApplication1.MyProg
''' <summary>
''' 批量更改时选择一个类别(或调用者填入的其它值，如门店)：确定返回 OK，所选在 cmblb.Text。
''' </summary>
Public Class frmselect_lb
    ''' <summary>
    ''' Kept so the category picker opens on the same project list.
    ''' </summary>
    Private Item_Type As String = ""

    Public Sub New()
        InitializeComponent()
        SetIcon(Me)
    End Sub

    ''' <summary>按项目(客户、供应商、商品等)装入类别列表。</summary>
    Public Function Set_Window_Work_State(ByVal _Item_Type As String) As Boolean
        ' Concatenating with "" turns Nothing into an empty string before the Select Case and the
        ' SQL.
        Item_Type = "" & _Item_Type
        Try
            Select Case Item_Type
                Case "客户" : Fill_Khlb(cmblb)
                Case "供应商" : Fill_Gyslb(cmblb)
                Case Else
                    cmblb.Items.Clear()
                    Dim Dr As System.Data.OleDb.OleDbDataReader = Nothing
                    Try
                        ' Doubling quotes keeps the project name inside the SQL literal. Rows come
                        ' back in [顺序] order.
                        CNmain.RunSql("select [类别] from [类别] where [项目]='" & Item_Type.Replace("'", "''") & "' order by [顺序]", Dr)
                        While Dr.Read
                            cmblb.Items.Add(OC_DbFiledVal_Ret_StrVal(Dr("类别")))
                        End While
                    Finally
                        ' The reader is closed even if a read throws. The exception still reaches
                        ' the outer Catch, which returns False.
                        If Dr IsNot Nothing Then Dr.Close()
                    End Try
            End Select
            LBmain.Text = "选择" & Item_Type & "类别"
            Me.Text = LBmain.Text
            Return True
        Catch ex As Exception
            MessageBox.Show("读取类别失败！" & vbCrLf & ex.Message, "提示")
            Return False
        End Try
    End Function

    Private Sub BtnLb_GEt_Click(sender As Object, e As EventArgs) Handles BtnLb_GEt.Click
        Dim Frm As New frmlb
        Frm.Set_Item_Type = Item_Type
        Frm.Allow_Edit = False
        ' Only OK from the picker changes the text, and cancel keeps the current value.
        If Frm.ShowDialog() = DialogResult.OK Then cmblb.Text = Frm.Get_SelectNode_Text
        Frm.Dispose()
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        ' A drop-down list can only hold its own items, so only emptiness is checked there.
        If cmblb.DropDownStyle = ComboBoxStyle.DropDownList And cmblb.Text = "" Then
            MessageBox.Show("请先选择！", "提示")
            Exit Sub
        End If
        If cmblb.Text <> "" AndAlso cmblb.DropDownStyle <> ComboBoxStyle.DropDownList Then
            ' Editable styles let typed text through, so non-empty text must match an existing
            ' item. Empty text is accepted here.
            If OC_Cmb_val_ExistAndSetValAndRetTrue_NoexistRetFalse(cmblb, cmblb.Text) = False Then
                MessageBox.Show("类别:" & cmblb.Text & " 不存在，请重新选择！", "提示")
                Exit Sub
            End If
        End If
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
