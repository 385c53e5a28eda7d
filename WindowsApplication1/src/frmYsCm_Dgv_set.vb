' Text comparison makes the Select Case matches on Djtype ignore letter case.
Option Compare Text
Public Class frmYsCm_Dgv_set
    ''' <summary>
    ''' Chooses which of the three width and height pairs in Mdl_全局变量 this dialog edits; it is set
    ''' only by the constructor, and any value matching neither the Lsd case nor "档案" falls to the
    ''' Other pair.
    ''' </summary>
    Dim Djtype As String = ""
    Private Sub me_KeyDown(sender As Object, e As KeyEventArgs) Handles nudwidth.KeyDown, nudheigh.KeyDown, MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
        End If
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter moves focus forward to the next tab stop, wrapping at the end, instead of
                ' confirming the dialog.
                Me.SelectNextControl(sender, True, True, True, True)
            Case Keys.F5
                If Btnok.Enabled And Btnok.Visible Then
                    ' F5 confirms only under the same Enabled and Visible conditions as a mouse
                    ' click; passing Nothing as the event args is harmless because the handler
                    ' never reads them.
                    Btnok_Click(Me, Nothing)
                End If
            Case Keys.Escape
                Me.Close()
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Only the pair selected by Djtype takes the spinner values, but all six parameters are then
    ''' written, so the two untouched pairs are saved again with their current global values.
    ''' </summary>
    Private Sub Btnok_Click(sender As System.Object, e As System.EventArgs) Handles Btnok.Click
        Select Case Djtype
            Case Mdl_全局变量.YwDj_Type.Lsd
                Mdl_全局变量.LOC_Int_DgvYsCm_Col_Width_Ls = nudwidth.Value
                Mdl_全局变量.LOC_Int_DgvYsCm_Row_Heigh_LS = nudheigh.Value
            Case "档案"
                Mdl_全局变量.LOC_Int_DgvYsCm_Col_Width_Doc = nudwidth.Value
                Mdl_全局变量.LOC_Int_DgvYsCm_Row_Heigh_Doc = nudheigh.Value
            Case Else
                Mdl_全局变量.LOC_Int_DgvYsCm_Col_Width_Other = nudwidth.Value
                Mdl_全局变量.LOC_Int_DgvYsCm_Row_Heigh_Other = nudheigh.Value
        End Select
        ' For example, with Djtype "档案", width 80 and height 30, the Doc pair becomes 80 and 30
        ' while the retail and other keys are rewritten unchanged.
        Mdl_读系统表.write_gsxx_simp_para("颜色尺码表_列宽_零售", Mdl_全局变量.LOC_Int_DgvYsCm_Col_Width_Ls.ToString)
        Mdl_读系统表.write_gsxx_simp_para("颜色尺码表_行高_零售", Mdl_全局变量.LOC_Int_DgvYsCm_Row_Heigh_LS.ToString)
        Mdl_读系统表.write_gsxx_simp_para("颜色尺码表_列宽_其它", Mdl_全局变量.LOC_Int_DgvYsCm_Col_Width_Other.ToString)
        Mdl_读系统表.write_gsxx_simp_para("颜色尺码表_行高_其它", Mdl_全局变量.LOC_Int_DgvYsCm_Row_Heigh_Other.ToString)
        Mdl_读系统表.write_gsxx_simp_para("颜色尺码表_列宽_档案", Mdl_全局变量.LOC_Int_DgvYsCm_Col_Width_Doc.ToString)
        Mdl_读系统表.write_gsxx_simp_para("颜色尺码表_行高_档案", Mdl_全局变量.LOC_Int_DgvYsCm_Row_Heigh_Doc.ToString)

        ' The caller can test for OK to know that new sizes were stored; closing any other way
        ' leaves DialogResult as Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnclose_Click(sender As System.Object, e As System.EventArgs) Handles btnclose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Assigning a Value outside Minimum..Maximum makes a NumericUpDown throw, so each stored size
    ''' is range-checked first; if Maximum were 300 and the stored width 500, the box would show 50
    ''' instead.
    ''' </summary>
    Private Sub frmYsCm_Dgv_set_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim MIN_DEF_WIDTH As Integer = 50
        Dim MIN_DEF_HEIGH As Integer = 40
        Select Case Djtype
            Case Mdl_全局变量.YwDj_Type.Lsd
                If Mdl_全局变量.LOC_Int_DgvYsCm_Col_Width_Ls > nudwidth.Maximum Or Mdl_全局变量.LOC_Int_DgvYsCm_Col_Width_Ls < nudwidth.Minimum Then
                    nudwidth.Value = MIN_DEF_WIDTH
                Else
                    nudwidth.Value = Mdl_全局变量.LOC_Int_DgvYsCm_Col_Width_Ls
                End If
                If Mdl_全局变量.LOC_Int_DgvYsCm_Row_Heigh_LS > nudheigh.Maximum Or Mdl_全局变量.LOC_Int_DgvYsCm_Row_Heigh_LS < nudheigh.Minimum Then
                    nudheigh.Value = MIN_DEF_HEIGH
                Else
                    nudheigh.Value = Mdl_全局变量.LOC_Int_DgvYsCm_Row_Heigh_LS
                End If
            Case "档案"
                If Mdl_全局变量.LOC_Int_DgvYsCm_Col_Width_Doc > nudwidth.Maximum Or Mdl_全局变量.LOC_Int_DgvYsCm_Col_Width_Doc < nudwidth.Minimum Then
                    nudwidth.Value = MIN_DEF_WIDTH
                Else
                    nudwidth.Value = Mdl_全局变量.LOC_Int_DgvYsCm_Col_Width_Doc
                End If
                If Mdl_全局变量.LOC_Int_DgvYsCm_Row_Heigh_Doc > nudheigh.Maximum Or Mdl_全局变量.LOC_Int_DgvYsCm_Row_Heigh_Doc < nudheigh.Minimum Then
                    nudheigh.Value = MIN_DEF_HEIGH
                Else
                    nudheigh.Value = Mdl_全局变量.LOC_Int_DgvYsCm_Row_Heigh_Doc
                End If
            Case Else
                If Mdl_全局变量.LOC_Int_DgvYsCm_Col_Width_Other > nudwidth.Maximum Or Mdl_全局变量.LOC_Int_DgvYsCm_Col_Width_Other < nudwidth.Minimum Then
                    nudwidth.Value = MIN_DEF_WIDTH
                Else
                    nudwidth.Value = Mdl_全局变量.LOC_Int_DgvYsCm_Col_Width_Other
                End If
                If Mdl_全局变量.LOC_Int_DgvYsCm_Row_Heigh_Other > nudheigh.Maximum Or Mdl_全局变量.LOC_Int_DgvYsCm_Row_Heigh_Other < nudheigh.Minimum Then
                    nudheigh.Value = MIN_DEF_HEIGH
                Else
                    nudheigh.Value = Mdl_全局变量.LOC_Int_DgvYsCm_Row_Heigh_Other
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Djtype must be known before Load runs, so the form can only be built with a type string.
    ''' </summary>
    Public Sub New(ByVal _Djtype As String)
        ' 调用设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Djtype = _Djtype
    End Sub
End Class
