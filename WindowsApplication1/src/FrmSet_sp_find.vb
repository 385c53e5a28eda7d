' Lets the user pick which product fields the search uses (code, barcode, name, pinyin initials)
' and how each is matched, whether retail price is searched, and the result count that triggers a
' warning during document entry. The Load handler copies the shared LOC_ variables into the
' controls. BtnOk copies the controls back into those variables, then saves each one with
' write_gsxx_simp_para under its own key. Cancel closes the form and changes nothing.
Imports WindowsApplication1.MyProg

Public Class FrmSet_sp_find

    Private Sub BtnOk_Click(sender As System.Object, e As System.EventArgs) Handles BtnOk.Click
        ' At least one of the four field checkboxes must be ticked, otherwise the search would use
        ' no field. The price checkbox does not count toward this.
        If (Chkspbh.Checked = False) And (chkname.Checked = False) And (chkpy.Checked = False) And (Chktxm.Checked = False) Then
            MessageBox.Show("至少需要选中一个筛选条件！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        LOC_Int_find_spbh = CInt(Chkspbh.Checked)
        If optspbh_1.Checked = True Then
            LOC_Int_find_spbh_mode = 1
        Else
            LOC_Int_find_spbh_mode = 0
        End If
        LOC_Int_find_txm = CInt(Chktxm.Checked)
        If opttxm_1.Checked = True Then
            LOC_Int_find_txm_mode = 1
        Else
            LOC_Int_find_txm_mode = 0
        End If
        LOC_Int_find_name = CInt(chkname.Checked)
        If optname_1.Checked = True Then
            LOC_Int_find_name_mode = 1
        Else
            LOC_Int_find_name_mode = 0
        End If
        LOC_Int_find_py = CInt(chkpy.Checked)
        If optpy_1.Checked = True Then
            LOC_Int_find_py_mode = 1
        Else
            LOC_Int_find_py_mode = 0
        End If
        LOC_Int_find_Jg_lsj = IIf(chkjg_lsj.Checked = True, 1, 0)
        ' The shared variables are set before the save is tried. If the save fails, the new values
        ' stay in memory but are not written to storage.
        LOC_Int_Find_Doc_Max_Prompt_Num = CInt(nudFind_Doc_Max_Prompt_Num.Value)
        '写入数据库
        Try
            Cursor = Cursors.WaitCursor
            Call write_gsxx_simp_para("查找商品编号", LOC_Int_find_spbh.ToString)
            Call write_gsxx_simp_para("查找商品编号_匹配模式", LOC_Int_find_spbh_mode.ToString)

            Call write_gsxx_simp_para("查找商品名称", LOC_Int_find_name.ToString)
            Call write_gsxx_simp_para("查找商品名称_匹配模式", LOC_Int_find_name_mode.ToString)

            Call write_gsxx_simp_para("查找条形码", LOC_Int_find_txm.ToString)
            Call write_gsxx_simp_para("查找条形码_匹配模式", LOC_Int_find_txm_mode.ToString)

            Call write_gsxx_simp_para("查找名称拼音首字母", LOC_Int_find_py.ToString)
            Call write_gsxx_simp_para("查找名称拼音首字母_匹配模式", LOC_Int_find_py_mode.ToString)

            Call write_gsxx_simp_para("查找商品价格_零售价", LOC_Int_find_Jg_lsj.ToString)
            Call write_gsxx_simp_para("单据录入商品检索出的商品多于指定数量则进行提醒", LOC_Int_Find_Doc_Max_Prompt_Num.ToString)
            Cursor = Cursors.Default
            MessageBox.Show("保存成功！")
            ' On a form shown as a dialog, setting DialogResult closes it. If the save fails, the
            ' form stays open so the user can retry.
            DialogResult = DialogResult.OK
        Catch ex As Exception
            Cursor = Cursors.Default
            MessageBox.Show("保存失败！" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub FrmSet_sp_find_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' CBool treats any nonzero value as True, so both -1 and 1 tick the box.
        Chkspbh.Checked = CBool(LOC_Int_find_spbh)
        If LOC_Int_find_spbh_mode <> 0 Then
            optspbh_1.Checked = True
        Else
            optspbh_0.Checked = True
        End If
        Chktxm.Checked = CBool(LOC_Int_find_txm)
        If LOC_Int_find_txm_mode <> 0 Then
            opttxm_1.Checked = True
        Else
            opttxm_0.Checked = True
        End If
        chkname.Checked = CBool(LOC_Int_find_name)
        ' Uses the implicit Integer-to-Boolean conversion, which has the same effect as the
        ' explicit <> 0 test above.
        If LOC_Int_find_name_mode Then
            optname_1.Checked = True
        Else
            optname_0.Checked = True
        End If
        chkpy.Checked = CBool(LOC_Int_find_py)
        If LOC_Int_find_py_mode Then
            optpy_1.Checked = True
        Else
            optpy_0.Checked = True
        End If
        ' Only exactly 1 ticks this box, matching the 1/0 values BtnOk writes.
        chkjg_lsj.Checked = IIf(LOC_Int_find_Jg_lsj = 1, True, False)
        '单据录入时，检索商品最多提示
        If LOC_Int_Find_Doc_Max_Prompt_Num > nudFind_Doc_Max_Prompt_Num.Maximum Then
            LOC_Int_Find_Doc_Max_Prompt_Num = CInt(nudFind_Doc_Max_Prompt_Num.Maximum)
        End If
        If LOC_Int_Find_Doc_Max_Prompt_Num < nudFind_Doc_Max_Prompt_Num.Minimum Then
            LOC_Int_Find_Doc_Max_Prompt_Num = 100
        End If
        nudFind_Doc_Max_Prompt_Num.Value = CDec(LOC_Int_Find_Doc_Max_Prompt_Num)


    End Sub

    Private Sub Btncancel_Click(sender As System.Object, e As System.EventArgs) Handles Btncancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Sets the form icon after the designer controls are built.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        '初始化图标
        Call MyProg.Mdl_公共子程序.SetIcon(Me)
    End Sub
    
End Class
