Option Compare Text

''' <summary>
''' 触摸屏用的数字键盘：按键输入到 Input_Box 指定的文本框或组合框
''' </summary>
Public Class Uc_input_Num
    Private _Input_Box As Control = Nothing

    '按键不取得焦点，输入框保持焦点
    Friend Class Key_Button
        Inherits Button
        Public Sub New()
            MyBase.New()
            ' Because the buttons cannot take focus, the input box keeps it, and the Focused tests
            ' below stay true while the user is typing there.
            Me.SetStyle(ControlStyles.Selectable, False)
        End Sub
    End Class

    ''' <summary>
    ''' 接收输入的控件(TextBox 或 ComboBox)，为 Nothing 时按键不起作用
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(Control), Nothing)> _
    Public Property Input_Box As Control
        Get
            Return _Input_Box
        End Get
        Set(ByVal value As Control)
            _Input_Box = value
        End Set
    End Property

    Private Sub Num_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn0.Click, Btn1.Click, Btn2.Click, Btn3.Click, Btn4.Click, Btn5.Click, Btn6.Click, Btn7.Click, Btn8.Click, Btn9.Click, BtnDot.Click
        ' The button caption is inserted as it stands, whether it is a digit or the dot.
        Input_Text(CType(sender, Button).Text)
    End Sub

    Private Sub BtnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBack.Click
        If _Input_Box Is Nothing Then Exit Sub
        If TypeOf _Input_Box Is TextBox Then
            Dim T As TextBox = CType(_Input_Box, TextBox)
            ' A focused box with a selection has the selection deleted and nothing else.
            If T.Focused AndAlso T.SelectionLength > 0 Then
                T.SelectedText = ""
            ElseIf T.Text.Length > 0 Then
                ' Otherwise the character before the caret is deleted, or the last character when
                ' the box is not focused or the caret is at 0. For example, "123" with the caret
                ' at 2 becomes "13" with the caret at 1.
                Dim P As Integer = IIf(T.Focused AndAlso T.SelectionStart > 0, T.SelectionStart, T.Text.Length)
                T.Text = T.Text.Remove(P - 1, 1)
                T.SelectionStart = P - 1
            End If
        Else
            ' A ComboBox has no caret handling here and always loses its last character.
            If _Input_Box.Text.Length > 0 Then _Input_Box.Text = _Input_Box.Text.Substring(0, _Input_Box.Text.Length - 1)
        End If
        Set_Caret_End()
    End Sub

    Private Sub BtnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClear.Click
        If _Input_Box Is Nothing Then Exit Sub
        _Input_Box.Text = ""
    End Sub

    '确定：等于在输入框中按回车
    Private Sub BtnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnter.Click
        If _Input_Box Is Nothing Then Exit Sub
        ' The input box is focused first so the Enter from SendKeys reaches it. Any exception from
        ' SendKeys is ignored.
        _Input_Box.Focus()
        Try
            SendKeys.Send("{ENTER}")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Input_Text(ByVal S As String)
        If _Input_Box Is Nothing Then Exit Sub
        If TypeOf _Input_Box Is TextBox Then
            Dim T As TextBox = CType(_Input_Box, TextBox)
            ' Selected characters will be replaced, so they do not count toward MaxLength. With
            ' MaxLength 4, "1234" and nothing selected blocks the key, while one selected
            ' character lets it through.
            If T.MaxLength > 0 AndAlso T.Text.Length - T.SelectionLength >= T.MaxLength Then Exit Sub
            If T.Focused Then
                ' A focused box has the selection replaced at the caret. Otherwise the text is
                ' appended and the caret moved to the end.
                T.SelectedText = S
            Else
                T.Text &= S
                T.SelectionStart = T.Text.Length
            End If
        Else
            _Input_Box.Text &= S
            Set_Caret_End()
        End If
    End Sub

    Private Sub Set_Caret_End()
        If TypeOf _Input_Box Is ComboBox Then
            Dim C As ComboBox = CType(_Input_Box, ComboBox)
            ' Only editable combo boxes get the caret moved, since a DropDownList has no editable
            ' text.
            If C.DropDownStyle <> ComboBoxStyle.DropDownList Then
                C.SelectionStart = C.Text.Length
                C.SelectionLength = 0
            End If
        End If
    End Sub
End Class
