Option Compare Text
Imports WindowsApplication1.MyProg
''' <summary>
''' 生成颜色尺码条码时选择前置编码取"商品编号"还是"条形码"（默认按系统设置，选择后记住）
''' </summary>
Public Class frmDoc_Creat_yscm_txm
    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        cmbspbh_txm.Items.AddRange(New String() {"商品编号", "条形码"})
        ' Only a saved setting equal to 条形码 selects 条形码. Under Option Compare Text the match
        ' ignores case. Any other or empty setting falls back to 商品编号.
        cmbspbh_txm.Text = IIf(LOA_Str_SP_YsCm_Auto_creat_txm_select_bh = "条形码", "条形码", "商品编号")
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        If cmbspbh_txm.Text = "" Then
            MessageBox.Show("请选择前置编码的取值！", "提示")
            Exit Sub
        End If
        ' The setting is written only when the choice changed. A failed write is swallowed, so the
        ' new choice still holds for this session and the dialog still returns OK.
        If LOA_Str_SP_YsCm_Auto_creat_txm_select_bh <> cmbspbh_txm.Text Then
            LOA_Str_SP_YsCm_Auto_creat_txm_select_bh = cmbspbh_txm.Text
            Try
                write_sysinfo_simp_para("商品档案自动生成款号的条码前置编码的取值", cmbspbh_txm.Text)
            Catch ex As Exception
            End Try
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
