Option Compare Text
Imports WindowsApplication1.MyProg
''' <summary>
''' 编辑商品的多个条形码（一行一个）；条形码中不能有空格（商品档案中以空格分隔多个条形码）
''' </summary>
Public Class Frmdoc_txm
    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
    End Sub

    ''' <summary>
    ''' Reads the box one line at a time: carriage returns are dropped, the text is split on line
    ''' feeds, each line is trimmed and blank lines are skipped. The first barcode that contains a
    ''' space or single quote, or repeats an earlier one, shows a message and stops the save with
    ''' the text unchanged.
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim L As New List(Of String)
        For Each s As String In RTBtxm.Text.Replace(vbCr, "").Split(vbLf)
            Dim t As String = s.Trim
            If t = "" Then Continue For
            If t.Contains(" ") Or t.Contains("'") Then
                MessageBox.Show("条形码中不能有空格或单引号：" & t, "提示")
                Exit Sub
            End If
            If L.Contains(t) Then
                MessageBox.Show("条形码重复：" & t, "提示")
                Exit Sub
            End If
            L.Add(t)
        Next
        ' On success the box is rewritten as the trimmed, unique barcodes joined by line feeds in
        ' entry order. For example, " A1 ", a blank line and "B2" become "A1" and "B2".
        RTBtxm.Text = String.Join(vbLf, L.ToArray)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
