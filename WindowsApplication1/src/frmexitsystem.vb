Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>
''' 退出系统的确认窗口(Exit_Soft_Proc 打开)：
''' 返回 Yes-上下传数据后备份数据库再退出，No-上下传数据后退出，Cancel-不退出
''' </summary>
Public Class frmexitsystem

    Public Sub New()
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Call MyProg.Mdl_公共子程序.SetIcon(Me)
    End Sub

    ''' <summary>
    ''' The offline check runs after the backup-folder check, so offline mode disables the box even
    ''' when a folder is set. In every branch the box starts unticked, so backup happens only if the
    ''' user ticks it.
    ''' </summary>
    Private Sub frmexitsystem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '没有设置备份目录时不能备份
        If LOC_Str_bakdbpath Is Nothing OrElse LOC_Str_bakdbpath = "" Then
            Me.chkbak.Checked = False
            Me.chkbak.Enabled = False
        Else
            Me.chkbak.Text = "退出前备份数据库到: " & LOC_Str_bakdbpath
            Me.chkbak.Checked = False
        End If
        '断网模式下使用本机的临时数据库，不备份
        If OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag = True Then
            Me.chkbak.Checked = False
            Me.chkbak.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the modal form. Yes is possible only when the box is enabled and
    ''' ticked.
    ''' </summary>
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        If Me.chkbak.Checked Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Yes
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.No
        End If
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        ' Closing the window with its close box also returns Cancel, so it acts like this button.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
