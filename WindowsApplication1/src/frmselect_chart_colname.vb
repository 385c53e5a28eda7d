''' <summary>图表有多个可显示的数据列时，选择其中一列（Chart_Disp 调用，cmblb.Text 为选中的列名）。</summary>
Public Class frmselect_chart_colname
    Public Sub New(ByVal Colnames() As String)
        Me.InitializeComponent()
        Call SetIcon(Me)
        ' Nothing and empty names are skipped, so the list may end up with no items.
        If Colnames IsNot Nothing Then
            For Each s As String In Colnames
                If s <> "" Then cmblb.Items.Add(s)
            Next
        End If
        ' Preselecting the first column lets OK succeed at once. With no items the text starts
        ' empty, and OK is refused.
        If cmblb.Items.Count > 0 Then cmblb.SelectedIndex = 0
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        If cmblb.Text = "" Then
            MessageBox.Show("请选择图表显示的数据列！", "提示")
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
