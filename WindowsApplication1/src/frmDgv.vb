Option Compare Text
Imports WindowsApplication1.MyProg
''' <summary>
''' 显示一组单据(调用者把数据放进 DGV)，如收款时客户的待审核单、付款时供应商的待审核单。
''' 构造参数为表中单据的类型，双击或“查看单据”按此类型打开所选单据。
''' </summary>
Public Class frmDgv
    ''' <summary>
    ''' Bill type used to open rows. When empty, each row's own 业务类型 value is used.
    ''' </summary>
    Private Dj_Type As String = ""

    Public Sub New(ByVal _Dj_Type As String)
        InitializeComponent()
        SetIcon(Me)
        Dj_Type = "" & _Dj_Type
    End Sub

    ''' <summary>
    ''' Double-clicking the grid does the same as the 查看单据 button.
    ''' </summary>
    Private Sub BtnLook_Click(sender As Object, e As EventArgs) Handles BtnLook.Click, DGV.DoubleClick
        If DGV.CurrentRow Is Nothing Then MessageBox.Show("请先在表格中选择一行！", "提示") : Exit Sub
        ' Without a 单据编号 column there is nothing to open, so it returns silently.
        If DGV.Columns.Contains("单据编号") = False Then Exit Sub
        Dim Djbh As String = "" & Convert.ToString(DGV.CurrentRow.Cells("单据编号").Value)
        If Djbh = "" Then Exit Sub
        Dim Djlx As String = Dj_Type
        ' Falls back to the row's 业务类型 only when no type was passed in.
        If Djlx = "" AndAlso DGV.Columns.Contains("业务类型") Then Djlx = "" & Convert.ToString(DGV.CurrentRow.Cells("业务类型").Value)
        If Djlx = "" Then Exit Sub
        Look_YWDJ(Djlx, Djbh, False, False)
    End Sub

    Private Sub BtnPrn_Click(sender As Object, e As EventArgs) Handles BtnPrn.Click
        ' The print dialog is keyed by the form's Name, a dot and the grid's Name.
        Dim Frm As New frmprndgv(DGV, Me.Name & "." & DGV.Name, Me.Text, "")
        If Frm Is Nothing OrElse Frm.IsDisposed Then Exit Sub
        Frm.ShowDialog()
        ' Disposed after the modal dialog closes.
        Frm.Dispose()
    End Sub

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub
End Class
