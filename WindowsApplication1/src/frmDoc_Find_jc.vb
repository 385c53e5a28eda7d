' Dialog that lets the user pick a selling-price type and a cost-price type, then closes with OK
' or Cancel. The caller reads the two combo boxes afterwards. Option Compare Text makes string
' comparisons in this class case-insensitive.
Option Compare Text
Public Class frmDoc_Find_jc
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
    End Sub


    Private Sub frmDoc_Find_jc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cmbxsj.Items.Clear()
        Cmbxsj.Items.Add("零售价")
        Cmbxsj.Items.Add("会员价")
        Cmbxsj.Items.Add("批发价")
        Cmbxsj.Items.Add("吊牌价")

        ' Starts on retail price; this text matches one of the added items.
        Cmbxsj.Text = "零售价"

        Cmbcbj.Items.Clear()
        Cmbcbj.Items.Add("进货价")
        Cmbcbj.Items.Add("最后进货价")
        Cmbcbj.Items.Add("成本单价")
        ' Starts on purchase price.
        Cmbcbj.Text = "进货价"

    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes a dialog opened with ShowDialog; neither combo box is checked
    ''' first.
    ''' </summary>
    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
