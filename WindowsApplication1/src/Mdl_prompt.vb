''' <summary>
''' 处理中的提示：Prompt_Proc_Disp 显示一个置顶的小窗口写着提示文字（如“软件正在处理，请稍等。。。”），
''' Prompt_Proc_Close 关闭它。再次 Disp 只更换文字；没有显示时 Close 不做任何事。
''' </summary>
Module Mdl_prompt
    ''' <summary>
    ''' One shared prompt window and label: Prompt_Proc_Disp builds them on demand, and
    ''' Prompt_Proc_Close disposes and clears them.
    ''' </summary>
    Private Prompt_Form As Form = Nothing
    Private Prompt_Label As Label = Nothing

    Public Sub Prompt_Proc_Disp(ByVal Prompt_Text As String)
        Try
            ' A new window is built when none exists or the old one was disposed, for example
            ' closed elsewhere.
            If Prompt_Form Is Nothing OrElse Prompt_Form.IsDisposed Then
                Prompt_Form = New Form
                With Prompt_Form
                    .FormBorderStyle = FormBorderStyle.FixedSingle
                    .ControlBox = False
                    .Text = ""
                    .ShowInTaskbar = False
                    .TopMost = True
                    .StartPosition = FormStartPosition.CenterScreen
                    .Size = New Size(360, 90)
                    .BackColor = Color.LightYellow
                    .Name = "frmprompt_proc"
                End With
                Prompt_Label = New Label
                With Prompt_Label
                    .Dock = DockStyle.Fill
                    .TextAlign = ContentAlignment.MiddleCenter
                    .Font = New Font("宋体", 11, FontStyle.Bold)
                    .ForeColor = Color.Blue
                End With
                Prompt_Form.Controls.Add(Prompt_Label)
            End If
            Prompt_Label.Text = Prompt_Text
            ' Show is non-modal, so the caller keeps running; Refresh repaints at once, because
            ' the caller usually keeps the UI thread busy right after.
            If Not Prompt_Form.Visible Then Prompt_Form.Show()
            Prompt_Form.BringToFront()
            Prompt_Form.Refresh()
        Catch ex As Exception
            ' 提示窗口只是提示，失败不影响处理本身。
        End Try
    End Sub

    Public Sub Prompt_Proc_Close()
        Try
            If Prompt_Form IsNot Nothing AndAlso Not Prompt_Form.IsDisposed Then
                Prompt_Form.Close()
                Prompt_Form.Dispose()
            End If
        Catch ex As Exception
        End Try
        ' Both references are cleared even if Close or Dispose threw, so the next Disp builds a
        ' new window.
        Prompt_Form = Nothing
        Prompt_Label = Nothing
    End Sub
End Module
