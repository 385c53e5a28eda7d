' Shows the stored system notice in a modal dialog when one is set, and clears the notice by
' saving an empty value.
Option Compare Text

Namespace ocean
Module ocean
    Sub DrabeNex_Prompt()          '系统信息提示
        Dim str_info As String
        str_info = Read_sysinfo_simp_para("提示")
        ' An empty value means no notice is pending, which is what DrabeNex_DelPrompt stores.
        If str_info <> "" Then
            Dim Str_Frm_Prompt As New frmsystem_prompt(str_info)
            Str_Frm_Prompt.ShowDialog()
        End If
    End Sub
    Sub DrabeNex_DelPrompt()        '删除系统通知
        write_sysinfo_simp_para("提示", "")
    End Sub
End Module
End Namespace
