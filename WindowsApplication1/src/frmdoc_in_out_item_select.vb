''' <summary>
''' A modal item-selection dialog whose OK and Cancel buttons set DialogResult, which closes it and
''' tells the ShowDialog caller the choice; the constructor calls SetIcon.
''' </summary>
Public Class frmdoc_in_out_item_select
    Private Sub btncancel_Click(sender As System.Object, e As System.EventArgs) Handles btncancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnok_Click(sender As System.Object, e As System.EventArgs) Handles btnok.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK '返回 Ok 值
    End Sub

    ''' <summary>
    ''' SetIcon runs after InitializeComponent, once the designer has built the form.
    ''' </summary>
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Call MyProg.Mdl_公共子程序.SetIcon(Me)
    End Sub
End Class
