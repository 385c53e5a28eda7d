Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>
''' 启动时显示的系统通知(新系统设置 中 提示 的内容)
''' </summary>
Public Class frmsystem_prompt

    Public Sub New(ByVal Prompt_Info As String)
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Call MyProg.Mdl_公共子程序.SetIcon(Me)
        ' Nothing becomes empty so the Replace calls cannot fail; mapping CRLF to LF and then LF
        ' to CRLF turns "a CRLF b LF c" into "a CRLF b CRLF c" without doubling any existing CRLF.
        If Prompt_Info Is Nothing Then Prompt_Info = ""
        '保存的通知可能只用 vbLf 换行
        Me.txtinfo.Text = Prompt_Info.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
        ' Leaves the caret at the top with nothing selected.
        Me.txtinfo.SelectionStart = 0
        Me.txtinfo.SelectionLength = 0
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    '删除通知，以后启动不再显示
    Private Sub btnnoprompt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnoprompt.Click
        ' Removes the stored notice before closing; btnclose only closes, so the notice shows
        ' again at next start.
        ocean.ocean.DrabeNex_DelPrompt()
        Me.Close()
    End Sub
End Class
