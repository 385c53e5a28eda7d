Option Compare Text
Imports WindowsApplication1.MyProg

''' <summary>
''' 扫码支付：显示应付金额，扫入或录入顾客的付款码（支付宝、微信），回车确认。
''' </summary>
Public Class frmpay_input_fkm
    Public Sub New(ByVal zfje As String)
        InitializeComponent()
        SetIcon(Me)
        ' The amount is shown exactly as the caller passes it.
        lbje.Text = zfje
    End Sub

    Private Sub frmpay_input_fkm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Focus is set on Shown so scanner input lands in the code box at once.
        txtfkm.Focus()
    End Sub

    Private Sub txtfkm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtfkm.KeyDown
        ' A scanner's trailing Enter confirms the code; Escape cancels the dialog.
        If e.KeyCode = Keys.Enter Then btnok_Click(sender, e)
        If e.KeyCode = Keys.Escape Then btncancel_Click(sender, e)
    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        ' Trimmed first, so a code of only spaces counts as empty, and the caller reads the
        ' trimmed text.
        txtfkm.Text = txtfkm.Text.Trim
        If txtfkm.Text = "" Then
            MessageBox.Show("请扫描或录入顾客的付款码！", "提示")
            txtfkm.Focus()
            Exit Sub
        End If
        ' OK tells the ShowDialog caller that txtfkm holds a code.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
