' Modal dialog that shows one label and one combo box, set up by the item name given to the
' constructor, and closes through DialogResult as OK or Cancel. Because of Option Compare Text,
' string comparisons in this file ignore case, including the Select Case on ItemName.
Option Compare Text
Imports System.Windows.Forms
Imports System.Drawing
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.Mdl_全局变量
Public Class FrmSelect_Info

#Region " 窗体事件 "
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        ' Setting DialogResult on a modally shown form closes it and makes ShowDialog return this
        ' value.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Public Sub New(ByVal ItemName As String, ByVal Init_Val As String, Optional ByVal Val_Arr As String() = Nothing)

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        ' The four named items fill the list from shared routines. Two use DropDownList, so only
        ' listed entries can be chosen. The other two use DropDown, so free text is accepted.
        Select Case ItemName
            Case "业务员"
                Me.Text = "选择业务员"
                Lbname.Text = "选择业务员:"
                cmblb.DropDownStyle = ComboBoxStyle.DropDownList
                Mdl_填充.Fill_Yggh(cmblb)
                cmblb.Text = Init_Val
            Case "仓库"
                Me.Text = "选择仓库"
                Lbname.Text = "选择仓库:"
                cmblb.DropDownStyle = ComboBoxStyle.DropDownList
                Mdl_填充.Fill_Ck(cmblb, YwDj_Type.Lsd, False, True, True)
                cmblb.Text = Init_Val
            Case "退货原因"
                Me.Text = "退货原因"
                Lbname.Text = "退货原因:"
                cmblb.DropDownStyle = ComboBoxStyle.DropDown
                Mdl_填充.Fill_Ywdjbz(cmblb)
                cmblb.Text = Init_Val
            Case "备注"
                Me.Text = "录入备注"
                Lbname.Text = "录入备注:"
                cmblb.DropDownStyle = ComboBoxStyle.DropDown
                Mdl_填充.Fill_Ywdjbz(cmblb)
                cmblb.Text = Init_Val
            ' Any other name takes its entries from Val_Arr. Since Val_Arr defaults to Nothing,
            ' such callers must pass an array. An empty array has an upper bound of -1, so the
            ' loop adds nothing.
            Case Else
                Me.Text = ItemName
                Lbname.Text = ItemName & ":"
                cmblb.Items.Clear()
                For i As Int32 = 0 To Val_Arr.GetUpperBound(0)
                    cmblb.Items.Add(Val_Arr(i))
                Next
                cmblb.Text = Init_Val
        End Select

    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
#End Region

End Class
