Option Compare Text

Namespace MyRunTimes
''' <summary>
''' Supplies a fixed registration text, the executing assembly's version as text (empty when it
''' cannot be read), and a shutdown that shows an optional message, closes CNmain and CNsys, then
''' ends the process.
''' </summary>
Module Mdl_加密
    ''' <summary>
    ''' 软件的注册信息。本软件没有注册，始终为"未注册"
    ''' </summary>
    Public ReadOnly Property Soft_Reg_Text As String
        Get
            Return "未注册"
        End Get
    End Property

    ''' <summary>
    ''' 当前软件的版本号(程序集版本)，如 1.0.0.0
    ''' </summary>
    Public Function Get_CurSoft_Ver_Text() As String
        Try
            Dim Ver As Version = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version
            If Ver Is Nothing Then Return ""
            Return Ver.ToString
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' 结束软件：有提示信息先提示，关闭数据库连接后退出程序
    ''' </summary>
    Public Sub End_Soft(ByVal Prompt_Str As String)
        If Prompt_Str IsNot Nothing AndAlso Prompt_Str <> "" Then
            MessageBox.Show(Prompt_Str, "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' Separate Try blocks let CNsys close even when closing CNmain throws.
        Try
            CNmain.Close()
        Catch ex As Exception
        End Try
        Try
            CNsys.Close()
        Catch ex As Exception
        End Try
        End
    End Sub
End Module
End Namespace
