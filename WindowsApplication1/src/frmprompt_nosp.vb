Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>
''' 查不到商品时的提示窗口(显示 lbtext 的内容)，回车、空格或设置允许时的 Esc 关闭
''' </summary>
Public Class frmprompt_nosp
    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
    End Sub

    Private Sub frmprompt_nosp_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Beep()
        btnok.Focus()
    End Sub

    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles btnok.Click
        ' With ShowDialog, setting DialogResult closes the form and returns OK.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub frmprompt_nosp_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Space
                ' Enter and Space both close the prompt through btnok_Click.
                btnok_Click(Me, Nothing)
            Case Keys.Escape
                ' Esc closes the prompt only when the setting equals 1, and is ignored otherwise.
                If LOC_Int_NoSP_Prompt_ESC_Key_Close = 1 Then btnok_Click(Me, Nothing)
        End Select
    End Sub
End Class
