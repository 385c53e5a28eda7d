Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>
''' 以按钮方式列出名称供选择(触摸屏用，例如选择业务员)，选中的名称由 Ret_Mc 返回
''' </summary>
Public Class frmselect_Btn
    ''' <summary>
    ''' Stays empty until a name button is clicked, so a cancelled dialog leaves Ret_Mc as "".
    ''' </summary>
    Private _Ret_Mc As String = ""

    Public Sub New()
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Call MyProg.Mdl_公共子程序.SetIcon(Me)
    End Sub

    ''' <summary>
    ''' 选中的名称
    ''' </summary>
    Public ReadOnly Property Ret_Mc As String
        Get
            Return _Ret_Mc
        End Get
    End Property

    ''' <summary>
    ''' 显示名称按钮；Font_Bold_Mc 的按钮用粗体显示(当前选中的)
    ''' </summary>
    Public Sub Disp_Info(ByVal Mc() As String, ByVal TitleName As String, ByVal Font_Bold_Mc As String)
        Me.Text = TitleName
        ' Clearing first means a second call replaces the buttons instead of adding more, and a
        ' Nothing array leaves the panel empty.
        FlowBtn.Controls.Clear()
        If Mc Is Nothing Then Exit Sub
        For i As Integer = 0 To Mc.GetUpperBound(0)
            Dim B As New Button
            B.Text = Mc(i)
            B.Name = "btnmc" & i.ToString
            B.Size = New System.Drawing.Size(120, 50)
            B.Margin = New System.Windows.Forms.Padding(4)
            B.UseVisualStyleBackColor = True
            ' With Option Compare Text the match ignores case, so "abc" bolds a button labelled
            ' "ABC". An empty or Nothing Font_Bold_Mc bolds none, and duplicate names are all
            ' bolded.
            If Font_Bold_Mc IsNot Nothing AndAlso Font_Bold_Mc <> "" AndAlso Mc(i) = Font_Bold_Mc Then
                B.Font = New System.Drawing.Font(B.Font, System.Drawing.FontStyle.Bold)
            End If
            ' All buttons share this one handler, which tells them apart by the clicked button's
            ' text.
            AddHandler B.Click, AddressOf BtnMc_Click
            FlowBtn.Controls.Add(B)
        Next
    End Sub

    Private Sub BtnMc_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        _Ret_Mc = CType(sender, Button).Text
        ' Setting DialogResult closes the modal dialog, so one tap both picks and returns.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
