' Dialog for choosing a supplier and entering a unit price, either to add a new entry or to save
' an existing one. Set_Cur_Dgv_row holds the mode, with -1 meaning add, and Write_val preloads an
' existing entry. OK is returned only once a supplier has been chosen.
Option Compare Text
Public Class frmDoc_gysjg
    Dim Item_Type As String = "供应商"
    Private Cur_Dgv_Row As Integer
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()


        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        Uc_Gys1.Fill_Val(True, Txtdj)
        Txtdj.Text = 0.ToString(LOA_Str_dj_xsd)
        ' Starts in add mode; the setter relabels the save button.
        Me.Set_Cur_Dgv_row = -1

    End Sub
    ''' <summary>
    ''' Row index of the entry being edited. The setter switches the button caption between add and
    ''' save and keeps the &amp;Y shortcut.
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
    ''' Selects the supplier by code and shows the price in the same format the constructor uses.
    ''' </summary>
    Sub Write_val(ByVal bh As String, ByVal dj As Decimal)


        Uc_Gys1.SetBh(bh)
        Txtdj.Text = dj.ToString(LOA_Str_dj_xsd)

    End Sub
    Private Sub Txtdj_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txtdj.Validated
        ' Pulls focus back if the price text fails the check, so an invalid price is not left
        ' behind.
        If Not Check_TextBox_To_DjJe(sender) Then sender.Focus()

    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        ' Only the supplier is checked here; the price relies on the Validated handler above.
        If Not Uc_Gys1.Check_gys_Exist() Then
            MsgBox("请选择一个供应商！")
            Uc_Gys1.cmbgys.Focus()
            Exit Sub
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub focusmove_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txtdj.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus to the next control in tab order, wrapping at the end.
            Me.SelectNextControl(sender, True, True, True, True)
        End If
    End Sub
End Class
