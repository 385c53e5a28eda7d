' Dialog whose choice comes from the embedded Uc_Gys1 control. The constructor passes that control
' the add permission and the OK button, and can preselect a code.
Option Compare Text
Imports System.Windows.Forms
Imports System.Drawing
Imports WindowsApplication1.MyProg.Mdl_公共子程序

Public Class FrmSelect_gys

#Region " 窗体事件 "
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Public Sub New(ByVal Allow_Add_Flag As Boolean, ByVal Default_gysbh As String)

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)

        Uc_Gys1.Fill_Val(Allow_Add_Flag, btnok)
        ' An empty default code skips the preselection.
        If Default_gysbh <> "" Then Uc_Gys1.SetBh(Default_gysbh)
    End Sub
#End Region

    ''' <summary>
    ''' Closes the modal dialog with OK.
    ''' </summary>
    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
