' Asks the user to confirm: Yes and Cancel set DialogResult, which ends a modal ShowDialog and
' returns the choice, while the help button shows the help named at construction.
Option Compare Text
Imports WindowsApplication1.MyProg

Public Class frmprompt_Select_YesNo
    Private HelpFnName As String
    Private Sub Btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btncancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub BtnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnYes.Click
        Me.DialogResult = DialogResult.Yes
    End Sub

    Private Sub btnreadme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnreadme.Click
        Show_Help(HelpFnName)
    End Sub


    Sub New(ByVal HelpFnName As String)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        ' An empty help name hides the help button, so Show_Help only runs when a name was given.
        If HelpFnName = "" Then
            Me.btnreadme.Visible = False
        Else
            Me.btnreadme.Visible = True
        End If
        Me.HelpFnName = HelpFnName
    End Sub
End Class
