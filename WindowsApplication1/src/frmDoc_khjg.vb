Option Compare Text
Imports WindowsApplication1.MyProg
''' <summary>
''' 商品档案中一个客户的批发价格。关闭返回 OK 后调用方读取选中的客户和 Txtdj
''' </summary>
Public Class frmDoc_khjg
    Dim Item_Type As String = "客户"
    Private Cur_Dgv_Row As Integer
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()


        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        Uc_kh1.Fill_Val(True, Nothing)
        Txtdj.Text = 0.ToString(LOA_Str_dj_xsd)
        ' Starting at -1 puts the dialog in add mode, and the property setter also sets the save
        ' button's caption to 增加.
        Me.Set_Cur_Dgv_row = -1

    End Sub
    ''' <summary>
    ''' -1 为增加新行，其它值为修改表格中的该行；按钮文字随之变化
    ''' </summary>
    Public Property Set_Cur_Dgv_row As Integer
        Get
            Return Cur_Dgv_Row
        End Get
        Set(ByVal value As Integer)
            Cur_Dgv_Row = value
            If value = -1 Then
                Btnsave.Text = "&Y 增加"
            Else
                Btnsave.Text = "&Y 保存"
            End If
        End Set
    End Property
    ''' <summary>
    ''' Fills the dialog from an existing row before it is shown. The customer is selected by its
    ''' code, and the price uses the same sales-price format as the default 0 set in New.
    ''' </summary>
    Sub Write_val(ByVal bh As String, ByVal dj As Decimal)
        Uc_kh1.SetBh(bh)
        Txtdj.Text = dj.ToString(LOA_Str_dj_xsd)
    End Sub
    Private Sub Txtdj_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txtdj.Validated
        ' Keeps the focus in the price box until Check_TextBox_To_DjJe accepts its text.
        If Not Check_TextBox_To_DjJe(sender) Then sender.Focus()
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        ' Both checks must pass before OK is returned, because the caller reads the selected
        ' customer and Txtdj once the dialog closes. IsNumeric guards the price even if Validated
        ' never ran.
        If Not Uc_kh1.Check_kh_Exist() Then
            MsgBox("请选择一个客户！")
            Uc_kh1.cmbkh.Focus()
            Exit Sub
        End If
        If Not IsNumeric(Txtdj.Text) Then
            MsgBox("请输入正确的单价！")
            Txtdj.Focus()
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub focusmove_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txtdj.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves to the next tab stop, wrapping around at the last one.
            Me.SelectNextControl(sender, True, True, True, True)
        End If
    End Sub
End Class
