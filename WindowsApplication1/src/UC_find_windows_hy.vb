Option Compare Text
''' <summary>
''' 会员查询条件：卡号、姓名、手机、会员类别。回车在已填写的框上引发本控件的 KeyDown，由宿主窗体查询。
''' </summary>
Public Class UC_find_windows_hy

    ''' <summary>
    ''' Builds a member search condition from trimmed box text, each filled box adding an and-joined
    ''' test, and hands Enter on a filled box to the host through this control's KeyDown; Enter on
    ''' an empty box moves on to the next one.
    ''' </summary>
    Private _Cur_Focus_Object As Object = Nothing
    ''' <summary>最后一次按键所在的输入框，宿主查询后把焦点还给它。</summary>
    Public Property Cur_Focus_Object As Object
        Get
            Return _Cur_Focus_Object
        End Get
        Set(ByVal value As Object)
            _Cur_Focus_Object = value
        End Set
    End Property

    ''' <summary>
    ''' 按已填写的条件生成 [会员信息] 的 where 条件（不含 where），没有条件时返回空串。
    ''' </summary>
    Public ReadOnly Property Get_SQLstr() As String
        Get
            Dim s As String = ""
            If txthykh.Text.Trim <> "" Then s &= " and [会员卡号] like '%" & Replace(txthykh.Text.Trim, "'", "''") & "%'"
            ' The name box also matches 拼音字母, and the phone box matches either 手机 or 联系电话.
            If txthyxm.Text.Trim <> "" Then s &= " and ([姓名] like '%" & Replace(txthyxm.Text.Trim, "'", "''") & "%' or [拼音字母] like '%" & Replace(txthyxm.Text.Trim, "'", "''") & "%')"
            If txthysj.Text.Trim <> "" Then s &= " and ([手机] like '%" & Replace(txthysj.Text.Trim, "'", "''") & "%' or [联系电话] like '%" & Replace(txthysj.Text.Trim, "'", "''") & "%')"
            ' The category is an exact match, and 所有类别 adds no test.
            If CmbhyLb.Text.Trim <> "" And CmbhyLb.Text <> "所有类别" Then s &= " and [会员类别] = '" & Replace(CmbhyLb.Text.Trim, "'", "''") & "'"
            ' Substring(4) removes " and", leaving one leading space before the first test.
            If s.StartsWith(" and") Then s = s.Substring(4)
            Return s
        End Get
    End Property

    Private Sub Txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txthykh.KeyDown, txthyxm.KeyDown, txthysj.KeyDown, CmbhyLb.KeyDown
        Cur_Focus_Object = sender
        If e.KeyCode = Keys.Enter Then
            If sender.Text <> "" Then
                ' The filled box's text is selected and focus stays on it, so the next typing
                ' replaces the old condition.
                sender.SelectAll()
                sender.Focus()
                MyBase.OnKeyDown(e)
            Else
                Me.SelectNextControl(sender, True, True, True, True)
            End If
        End If
        If TypeOf sender Is TextBox Then
            If e.KeyCode = Keys.Up Then Me.SelectNextControl(sender, False, True, True, True)
            If e.KeyCode = Keys.Down Then Me.SelectNextControl(sender, True, True, True, True)
        End If
    End Sub
End Class
