' Event handlers for this product-entry control. Several menu items bulk-load product lines,
' either from an Excel file, from a filtered selection, or from an existing document of a chosen
' type. Each handler runs the matching InData_From_* call and, only when it returns True, passes
' the IN_ arrays to Mult_Sp_RetInputVal, then resets the code box and calls End_in_OnMouseClick.
' The remaining handlers re-check price, quantity and discount boxes after editing, view or delete
' the product in TxtSpbh, and switch between the product panel and the PanKhao panel. Option
' Compare Text makes the string comparisons here case-insensitive.
Option Compare Text

Imports WindowsApplication1.MyInData
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.MyYgxx

Partial Public Class UC_input_key
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Imports from an Excel file, passing the current DjType.
    ''' </summary>
    Private Sub 从Excel文件导入ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 从Excel文件导入ToolStripMenuItem.Click
        If InData_From_Xlsfile(DjType) Then
            ' Each IIf flag is False only when the array's first element equals Con_NotVal, and
            ' True otherwise. For example, if IN_DJ(0) = Con_NotVal, False is passed alongside
            ' IN_DJ, and the same test on IN_ZK(0) sets the discount flag.
            Mult_Sp_RetInputVal(IN_spbh, IN_SL, IIf(IN_DJ(0) = Con_NotVal, False, True), IN_DJ, IIf(IN_ZK(0) = Con_NotVal, False, True), IN_ZK)
            ' Clearing TxtSpbh raises TxtSpbh_TextChanged, which also blanks lbspxx, so no stale
            ' product description stays on screen after the import.
            TxtSpbh.Text = "" : TxtSpbh.Focus()
            Me.End_in_OnMouseClick()

        End If
    End Sub

    Private Sub 按条件筛选导入商品ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 按条件筛选导入商品ToolStripMenuItem.Click
        ' Works like the Excel import, but also passes CkName to the filtered selection.
        If InData_From_SelectDoc(DjType, CkName) Then
            Mult_Sp_RetInputVal(IN_spbh, IN_SL, IIf(IN_DJ(0) = Con_NotVal, False, True), IN_DJ, IIf(IN_ZK(0) = Con_NotVal, False, True), IN_ZK)
            TxtSpbh.Text = "" : TxtSpbh.Focus()
            Me.End_in_OnMouseClick()

        End If


    End Sub

    Private Sub 从进货单导入ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 从进货单导入ToolStripMenuItem.Click
        ' The document-based imports differ only in the YwDj_Type value given to InData_From_Djbh.
        ' The follow-up steps are the same in every handler.
        If InData_From_Djbh(YwDj_Type.Jh_zsd) Then
            Mult_Sp_RetInputVal(IN_spbh, IN_SL, IIf(IN_DJ(0) = Con_NotVal, False, True), IN_DJ, IIf(IN_ZK(0) = Con_NotVal, False, True), IN_ZK)
            TxtSpbh.Text = "" : TxtSpbh.Focus()
            Me.End_in_OnMouseClick()
        End If
    End Sub

    Private Sub 从批发单导入ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 从批发单导入ToolStripMenuItem.Click
        If InData_From_Djbh(YwDj_Type.Pf_zsd) Then
            Mult_Sp_RetInputVal(IN_spbh, IN_SL, IIf(IN_DJ(0) = Con_NotVal, False, True), IN_DJ, IIf(IN_ZK(0) = Con_NotVal, False, True), IN_ZK)
            TxtSpbh.Text = "" : TxtSpbh.Focus()
            Me.End_in_OnMouseClick()
        End If
    End Sub

    Private Sub 从盘点单导入ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 从盘点单导入ToolStripMenuItem.Click
        If InData_From_Djbh(YwDj_Type.Pd_zsd) Then
            Mult_Sp_RetInputVal(IN_spbh, IN_SL, IIf(IN_DJ(0) = Con_NotVal, False, True), IN_DJ, IIf(IN_ZK(0) = Con_NotVal, False, True), IN_ZK)
            TxtSpbh.Text = "" : TxtSpbh.Focus()
            Me.End_in_OnMouseClick()
        End If
    End Sub

    Private Sub 从转仓单导入ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 从转仓单导入ToolStripMenuItem.Click
        If InData_From_Djbh(YwDj_Type.Zc_zsd) Then
            Mult_Sp_RetInputVal(IN_spbh, IN_SL, IIf(IN_DJ(0) = Con_NotVal, False, True), IN_DJ, IIf(IN_ZK(0) = Con_NotVal, False, True), IN_ZK)
            TxtSpbh.Text = "" : TxtSpbh.Focus()
            Me.End_in_OnMouseClick()
        End If
    End Sub

    Private Sub 从报损单导入ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 从报损单导入ToolStripMenuItem.Click
        If InData_From_Djbh(YwDj_Type.Bs_zsd) Then
            Mult_Sp_RetInputVal(IN_spbh, IN_SL, IIf(IN_DJ(0) = Con_NotVal, False, True), IN_DJ, IIf(IN_ZK(0) = Con_NotVal, False, True), IN_ZK)
            TxtSpbh.Text = "" : TxtSpbh.Focus()
            Me.End_in_OnMouseClick()
        End If
    End Sub

    Private Sub 从报溢单导入ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 从报溢单导入ToolStripMenuItem.Click
        If InData_From_Djbh(YwDj_Type.By_zsd) Then
            Mult_Sp_RetInputVal(IN_spbh, IN_SL, IIf(IN_DJ(0) = Con_NotVal, False, True), IN_DJ, IIf(IN_ZK(0) = Con_NotVal, False, True), IN_ZK)
            TxtSpbh.Text = "" : TxtSpbh.Focus()
            Me.End_in_OnMouseClick()
        End If
    End Sub

    Private Sub 从调拨单导入ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 从调拨单导入ToolStripMenuItem.Click
        If InData_From_Djbh(YwDj_Type.Db_zsd) Then
            Mult_Sp_RetInputVal(IN_spbh, IN_SL, IIf(IN_DJ(0) = Con_NotVal, False, True), IN_DJ, IIf(IN_ZK(0) = Con_NotVal, False, True), IN_ZK)
            TxtSpbh.Text = "" : TxtSpbh.Focus()
            Me.End_in_OnMouseClick()
        End If
    End Sub

    ''' <summary>
    ''' Runs after focus has already left the price box. If Check_TextBox_To_DjJe rejects the text,
    ''' focus is pulled back so the user must correct it.
    ''' </summary>
    Private Sub Txtdj_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdj.Validated
        If Check_TextBox_To_DjJe(sender) = False Then CType(sender, TextBox).Focus()

    End Sub

    ''' <summary>
    ''' Quantity is checked with Check_TextBox_To_Decimal, and focus returns to the box on failure.
    ''' </summary>
    Private Sub Txtsl_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txtsl.Validated
        If Check_TextBox_To_Decimal(sender) = False Then CType(sender, TextBox).Focus()

    End Sub

    ''' <summary>
    ''' Discount is checked with Check_TextBox_To_ZK, and focus returns to the box on failure.
    ''' </summary>
    Private Sub Txtzk_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtzk.Validated
        If Check_TextBox_To_ZK(sender) = False Then CType(sender, TextBox).Focus()

    End Sub

    ''' <summary>
    ''' Opens the product view for whatever code is currently typed, with no empty or existence
    ''' check here.
    ''' </summary>
    Private Sub 查看商品ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 查看商品ToolStripMenuItem.Click
        SP.OPEN_window_SP_Look(TxtSpbh.Text)
    End Sub

    ''' <summary>
    ''' The checks run in this order: permission first, then a blank code, then whether the code
    ''' exists, and only then the Yes/No confirmation. Any failure exits before SP_Del is reached.
    ''' </summary>
    Private Sub 删除商品ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 删除商品ToolStripMenuItem.Click
        If Not OC_Check_Ygqx("删除商品", True, "") Then Exit Sub
        If TxtSpbh.Text = "" Then Exit Sub
        If Not SP.is_Exist_Spbh(TxtSpbh.Text) Then MessageBox.Show("商品编号:【" & TxtSpbh.Text & "】不存在，请检查编号！") : Exit Sub


        ' The prompt shows lbspxx so the user sees the product description before confirming.
        If MessageBox.Show("您确认要删除商品:【" + TxtSpbh.Text + "】吗？" + vbCrLf + vbCrLf + "【" & Me.lbspxx.Text & "】", "删除", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub

        SP.SP_Del(TxtSpbh.Text)
    End Sub

    ''' <summary>
    ''' Only an empty code clears the description. Other edits leave lbspxx as it was.
    ''' </summary>
    Private Sub TxtSpbh_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSpbh.TextChanged
        If TxtSpbh.Text = "" Then lbspxx.Text = ""
    End Sub

    ''' <summary>
    ''' Each mode button hides the other panel and focuses the input box of the panel it shows.
    ''' </summary>
    Private Sub btnmode_simp_Click(sender As System.Object, e As System.EventArgs) Handles btnmode_simp.Click
        PanKhao.Visible = False
        Pansp.Visible = True
        TxtSpbh.Focus()
    End Sub

    Private Sub btnmode_khao_Click(sender As System.Object, e As System.EventArgs) Handles btnmode_khao.Click
        Pansp.Visible = False
        PanKhao.Visible = True
        txtkhao.Focus()
    End Sub
End Class
