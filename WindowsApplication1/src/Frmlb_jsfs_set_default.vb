Option Compare Text
Imports WindowsApplication1.MyProg
''' <summary>
''' 设置批发单据、采购单据的默认结算方式(系统参数“默认的批发结算方式”“默认的采购结算方式”，
''' Fill_JSFS 据此给单据选定结算方式)。选空表示不设默认。
''' </summary>
Public Class Frmlb_jsfs_set_default
    Public Sub New()
        InitializeComponent()
        SetIcon(Me)
    End Sub

    Private Sub Frmlb_jsfs_set_default_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' SysVal_read("结算方式") runs first so that SysVal_Jsfs_name holds the current list of
        ' settlement methods before both combo boxes are filled from it.
        SysVal_read("结算方式")
        For Each cmb As ComboBox In New ComboBox() {cmbjsfs_pf, cmbjsfs_jh}
            cmb.Items.Clear()
            ' The empty first entry stands for "no default" and is the fallback selection below.
            cmb.Items.Add("")
            If SysVal_Jsfs_name IsNot Nothing Then
                For i As Integer = 0 To SysVal_Jsfs_name.GetUpperBound(0)
                    cmb.Items.Add(SysVal_Jsfs_name(i))
                Next
            End If
        Next
        ' A saved default that is no longer in the list is not shown: the box falls back to the
        ' empty entry at index 0, and saving then writes an empty value for that setting.
        If cmbjsfs_pf.Items.Contains(LOC_Str_JSFS_Default_PF) Then cmbjsfs_pf.Text = LOC_Str_JSFS_Default_PF Else cmbjsfs_pf.SelectedIndex = 0
        If cmbjsfs_jh.Items.Contains(LOC_Str_JSFS_Default_JH) Then cmbjsfs_jh.Text = LOC_Str_JSFS_Default_JH Else cmbjsfs_jh.SelectedIndex = 0
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        If write_gsxx_simp_para("默认的批发结算方式", cmbjsfs_pf.Text) = False Then Exit Sub
        If write_gsxx_simp_para("默认的采购结算方式", cmbjsfs_jh.Text) = False Then Exit Sub
        ' The in-memory defaults change only after both writes return True, so a failed write
        ' leaves LOC_Str_JSFS_Default_PF and LOC_Str_JSFS_Default_JH as they were.
        LOC_Str_JSFS_Default_PF = cmbjsfs_pf.Text
        LOC_Str_JSFS_Default_JH = cmbjsfs_jh.Text
        MessageBox.Show("默认结算方式已保存！", "提示")
        Me.Close()
    End Sub

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub
End Class
