' Shows a help page for a topic key in an embedded web browser. The constructor stores the key,
' and Disp_Help maps it to a file under the help folder, then waits until that file has loaded.
' When no page can be shown, the form is marked so that its Load handler closes it again. The
' buttons reload the index page or move through the browser history. Option Compare Text makes the
' Select Case key matching case-insensitive, so "SQL数据库" still matches "sql数据库".
Option Compare Text

Public Class Frmhelp
    ''' <summary>
    ''' Holds the topic key on entry to Disp_Help and the full file path after it, so each new
    ''' lookup must reset it to a key first.
    ''' </summary>
    Dim FnName As String = ""
    ''' <summary>
    ''' Set in the constructor, because the form cannot close before it is shown; the Load handler
    ''' acts on it.
    ''' </summary>
    Dim CloseOnLoad As Boolean = False
    Public Sub New(ByVal fname As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        FnName = fname
        ' If the page cannot be shown, close the form once it loads.
        If Disp_Help() = False Then
            CloseOnLoad = True
        End If
    End Sub
    Private Sub Frmhelp_CloseOnLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If CloseOnLoad Then
            Me.Close()
        End If
    End Sub
    Private Sub Btnindex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnindex.Click

        ' Needed because FnName still holds the path from the previous display.
        FnName = "帮助索引"
        FnName = FnName
        Disp_Help()
    End Sub
    Private Function Disp_Help() As Boolean
        Try
            ' A key that matches no case passes through unchanged, so a plain file name such as
            ' "a.mht" is opened directly as help\a.mht.
            Select Case FnName
                Case "帮助索引"
                    FnName = "help_帮助索引.html"
                Case "首次使用软件"
                    FnName = "help_软件使用流程.mht"
                Case "商品与单据_复制与导入"
                    FnName = "help_商品与单据_复制导入.mht"
                Case "单据保存说明"
                    FnName = "help_单据保存_审核.mht"
                Case "商品档案"
                    FnName = "help_商品档案.mht"
                Case "mdb数据库"
                    FnName = "help_mdb数据库.mht"
                Case "sql数据库"
                    FnName = "help_SqlServer数据库.mht"
                Case "客户信息"
                    FnName = "help_客户信息.mht"
                Case "供应商信息"
                    FnName = "help_供应商信息.mht"
                Case "前台零售"
                    FnName = "help_前台零售.mht"
                Case "门店说明"
                    FnName = "help_分店说明.mht"
                Case "机器编号"
                    FnName = "help_机器编号.mht"
                Case "采购业务"
                    FnName = "help_采购业务.mht"
                Case "批发销售"
                    FnName = "help_批发销售.mht"
                Case "零售活动定义"
                    FnName = "help_零售活动定义.mht"
                Case "会员管理"
                    FnName = "help_会员管理.mht"
                Case "仓库管理"
                    FnName = "help_仓库管理.mht"
                Case "其它技巧"
                    FnName = "help_其它技巧.mht"
                Case "零售交班"
                    FnName = "help_零售交班.mht"
                Case "表格式录入商品档案"
                    FnName = "help_商品档案_表格式录入.mht"
                Case "商品选取说明"
                    FnName = "help_其它技巧 - 商品的查询与选取.mht"
                Case "代金券"
                    FnName = "help_代金券.mht"
                Case "双屏收银机"
                    FnName = "help_双屏收银机.mht"
                Case "微信参数说明"
                    FnName = "help_微信说明.mht"
                Case "支付宝参数说明"
                    FnName = "help_支付宝说明.mht"
            End Select

            FnName = Application.StartupPath & "\help\" & FnName
            ' A missing file gives False with no message; from the constructor this closes the
            ' form, and from the index button the current page stays.
            If Not System.IO.File.Exists(FnName) Then
                Return False
            End If
            WebBrowser1.Navigate(FnName)

            ' Pumps window messages until loading completes, so other form events can run during
            ' the wait.
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
            Return True
        Catch ex As Exception
            MessageBox.Show("显示帮助有误！" & vbNewLine & ex.Message)
            Return False
        End Try
    End Function

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Exceptions are ignored, so the press simply has no effect.
    ''' </summary>
    Private Sub BtnGoForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGoForward.Click
        Try
            WebBrowser1.GoForward()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BtnGoBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGoBack.Click
        Try
            WebBrowser1.GoBack()
        Catch ex As Exception

        End Try

    End Sub



End Class
