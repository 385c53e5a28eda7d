Option Compare Text
Imports WindowsApplication1.MyProg
''' <summary>
''' 客户查找条件框(frmkh_Find 用)：编号、名称、电话手机、地址、类别(含下级类别)、所属门店。
''' 在条件框里回车时引发本控件的 KeyDown，窗体据此查询；Get_SQLstr 返回 where 条件(不含 where)。
''' </summary>
Partial Public Class UC_find_windows_kh
    ''' <summary>
    ''' Builds a customer search condition from the boxes: each filled box adds an and-joined like
    ''' test, the category box becomes an in-list from OC_Get_lb_Son, and the store box keeps rows
    ''' of that store or of 所有门店. Enter in any box raises this control's KeyDown for the host form,
    ''' and the last box used is kept in Cur_Focus_Object.
    ''' </summary>
    Private _Cur_Focus_Object As Object = Nothing
    Private Const Item_Type As String = "客户"

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>最后录入条件的控件，查询后焦点回到这里。</summary>
    Public Property Cur_Focus_Object As Object
        Get
            Return _Cur_Focus_Object
        End Get
        Set(value As Object)
            _Cur_Focus_Object = value
        End Set
    End Property

    Public Function Get_SQLstr() As String
        ' Each box is passed through OC_Str_Rules and written back, so the boxes show exactly the
        ' text that is searched.
        Txtbh.Text = OC_Str_Rules(Txtbh.Text)
        Txtmc.Text = OC_Str_Rules(Txtmc.Text)
        Txtdh.Text = OC_Str_Rules(Txtdh.Text)
        Txtdz.Text = OC_Str_Rules(Txtdz.Text)
        CmbLb.Text = OC_Str_Rules(CmbLb.Text)
        Dim S As String = ""
        If Txtbh.Text <> "" Then S &= " and [客户编号] like '%" & Txtbh.Text.Replace("'", "''") & "%'"
        If Txtmc.Text <> "" Then S &= " and [客户] like '%" & Txtmc.Text.Replace("'", "''") & "%'"
        If Txtdh.Text <> "" Then S &= " and ([电话] like '%" & Txtdh.Text.Replace("'", "''") & "%' or [手机] like '%" & Txtdh.Text.Replace("'", "''") & "%')"
        If Txtdz.Text <> "" Then S &= " and [地址] like '%" & Txtdz.Text.Replace("'", "''") & "%'"
        If CmbLb.Text <> "" Then S &= " and [类别] in (" & OC_Get_lb_Son(CmbLb.Text.Replace("'", "''"), Item_Type) & ")"
        If cmbstorename.Text <> "" And cmbstorename.Text <> "所有门店" Then
            S &= " and ([门店名称]='" & cmbstorename.Text.Replace("'", "''") & "' or [门店名称]='所有门店')"
        End If
        ' Drops the leading " and", e.g. " and [客户] like '%张%'" becomes " [客户] like '%张%'"; with
        ' no box filled the result is empty.
        If S.StartsWith(" and") Then S = S.Substring(4)
        Return S
    End Function

    Private Sub Txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txtbh.KeyDown, Txtmc.KeyDown, Txtdh.KeyDown, Txtdz.KeyDown, CmbLb.KeyDown, cmbstorename.KeyDown
        Cur_Focus_Object = sender
        If e.KeyCode = Keys.Enter Then
            ' Handled stops the box's own Enter handling before the key is passed on to the host.
            e.Handled = True
            MyBase.OnKeyDown(e)
            Exit Sub
        End If
        If TypeOf sender Is TextBox Then
            ' Up and Down move between boxes only for text boxes, so combo boxes keep their own
            ' arrow-key selection.
            If e.KeyCode = Keys.Up Then Me.SelectNextControl(sender, False, True, True, True)
            If e.KeyCode = Keys.Down Then Me.SelectNextControl(sender, True, True, True, True)
        End If
    End Sub

    Private Sub BtnLb_GEt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLb_GEt.Click
        Dim Child_Frm As New frmlb
        If Child_Frm Is Nothing OrElse Child_Frm.IsDisposed Then Exit Sub
        Child_Frm.Set_Item_Type = Item_Type
        Child_Frm.Allow_Edit = False
        If Child_Frm.ShowDialog() = DialogResult.OK Then CmbLb.Text = Child_Frm.Get_SelectNode_Text
        Child_Frm.Dispose()
    End Sub
End Class
