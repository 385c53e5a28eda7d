' Displays a product's colour-and-size grid for one warehouse and lets the user switch layout,
' print the grid, change stock quantities and adjust grid sizing. Assigning Spbh is the main entry
' point: a changed code triggers Disp_YsCm, which fetches the colour and size name lists, fills
' DgvYsCm in table or row layout, then reapplies row and column sizes. The warehouse combo, the
' layout option buttons and the stock-change dialog all lead back into Disp_YsCm. _Ck holds the
' warehouse last used so that redundant reloads are skipped. Text comparison mode makes those code
' and warehouse equality checks case-insensitive.
Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

Public Class frmdoc_disp_yscm
    Dim Cmz As String = ""
    Dim Ysz As String = ""
    Dim SP As New Class_SP
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()


        SetIcon(Me)
        Fill_Ck(cmbck, "", True, True, True)
        ' The first entry in the filled warehouse list becomes the default warehouse; with an
        ' empty list _Ck stays Nothing.
        If cmbck.Items.Count > 0 Then
            _Ck = cmbck.Items(0).ToString
        End If
        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub
    Private Sub Disp_YsCm()
        Me.Text = _Spbh
        Dim T_Clr() As String = Nothing
        Dim T_Cm() As String = Nothing

        T_Cm = SP.Get_YSZ_Ysmc_From_Spbh(Spbh)
        T_Clr = SP.Get_CMZ_Cmmc_From_Spbh(Spbh)
  
        ' The option button chooses the layout passed as 表格 (table) or 行 (row), together with the
        ' warehouse, the code and the two fetched name arrays.
        DgvYsCm.Disp_Data(IIf(optdisp_table.Checked, "表格", "行"), "单选", Spbh, _Ck, True, True, False, True, T_Clr, T_Cm)
        DGVYsCmHeight_Set()
    End Sub
    Private Sub DGVYsCmHeight_Set()
        Dim L_Str_Jgbl As Decimal = 1
        For I As Integer = 0 To DgvYsCm.Rows.Count - 1
            DgvYsCm.Rows(I).Height = LOC_Int_DgvYsCm_Row_Heigh_Other
        Next
        ' Column 0 keeps its width; only the later columns get the fixed width.
        For I As Integer = 1 To DgvYsCm.Columns.Count - 1
            DgvYsCm.Columns(I).Width = LOC_Int_DgvYsCm_Col_Width_Other
        Next
        DgvYsCm.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        DgvYsCm.ColumnHeadersHeight = LOC_Int_DgvYsCm_Row_Heigh_Other
    End Sub
    Dim _Ck As String
    Property Ck() As String
        Set(ByVal value As String)
            ' _Ck is stored before the combo text is set, so any SelectedIndexChanged this raises
            ' sees equal values and does not reload.
            _Ck = value
            cmbck.Text = _Ck
        End Set
        Get

            Return _Ck
        End Get
    End Property
    Dim _Spbh As String
    Property Spbh() As String
        Set(ByVal value As String)
            ' Reassigning the same code (compared case-insensitively) does nothing, so the grid is
            ' fetched only on a real change.
            If _Spbh = value Then Exit Property
            _Spbh = value
            Disp_YsCm()
        End Set
        Get

            Return _Spbh
        End Get
    End Property
    Private Sub cmbck_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbck.SelectedIndexChanged
        ' While the form is hidden, changes are ignored, so filling the combo during construction
        ' does not load a grid.
        If Me.Visible And cmbck.Text <> _Ck Then
            _Ck = cmbck.Text
            Disp_YsCm()
        End If
    End Sub
    Private Sub optdisp_table_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optdisp_table.CheckedChanged
        If Me.Visible And optdisp_table.Checked Then
            Disp_YsCm()
        End If
    End Sub
    Private Sub optdisp_row_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optdisp_row.CheckedChanged
        If Me.Visible And optdisp_row.Checked Then
            Disp_YsCm()
        End If
    End Sub
    Private Sub BtnPrnyscm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrnyscm.Click
        ' The layout key includes the table option's state, so the table and row layouts get
        ' distinct keys.
        Dim f As New frmprndgv(DgvYsCm, Name + "." + DgvYsCm.Name + optdisp_table.Checked.ToString, "颜色尺码", "")
        If f Is Nothing OrElse f.IsDisposed Then
            Exit Sub
        End If
        ' The export button is enabled only when the permission check for exporting products
        ' passes.
        f.btnoutxls.Enabled = OC_Check_Ygqx("导出商品", False, "")
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub frmdoc_disp_yscm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                optdisp_table.Checked = True
            Case Keys.F2
                optdisp_row.Checked = True
            Case Keys.Escape
                Me.Close()
            Case Else

        End Select
    End Sub

    Private Sub BtnChg_kc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnChg_kc.Click
        Try
            ' TopMost is dropped so the dialog can appear above this form; the Finally block
            ' restores it on early exit or error too.
            TopMost = False
            Dim SPb As New Class_SP
            If SPb.is_Exist_Spbh(_Spbh) = False Then
                MessageBox.Show("当前商品编号【" & Spbh & "】不存在!")
                Exit Sub
            End If
            Dim GH As New frmDoc_Chgkcsl(_Spbh, cmbck.Text)
            ' The grid reloads only after the dialog returns OK and a code is set.
            If GH.ShowDialog() = Windows.Forms.DialogResult.OK And _Spbh <> "" Then
                Disp_YsCm()
            End If
            GH.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            TopMost = True
        End Try
    End Sub

    Private Sub btnTableSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTableSet.Click
        TopMost = False
        Dim f As New frmYsCm_Dgv_set("")
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            DGVYsCmHeight_Set()
        End If
        f.Dispose()
        TopMost = True
    End Sub
End Class
