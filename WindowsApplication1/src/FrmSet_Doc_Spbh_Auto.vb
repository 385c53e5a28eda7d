' Shows and edits the settings for automatic product-number generation: a leading part taken from
' the category number or a fixed value, a middle text, and a trailing length. Load first checks
' the user's permission for system settings, then fills the controls from the shared LOA_SPBH_Auto
' values. Switching the leading type swaps which input panel is visible. Save copies the controls
' back into those shared values and then writes each one as a named system parameter.
Option Compare Text
Imports System.Data.SqlClient
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工
Public Class FrmSet_Doc_Spbh_Auto

    Private Sub FrmDoc_Set_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' When the permission check fails, the form closes before any control is filled.
        If Not OC_Check_Ygqx("系统设置", True, "") Then
            Me.Close()
            Return
        End If

        ' Any nonzero stored value ticks the box.
        If LOA_SPBH_Auto = 0 Then
            chkSPBH_Auto.Checked = False
        Else
            chkSPBH_Auto.Checked = True
        End If

        cmbbh1.Items.Clear()
        cmbbh1.Items.Add("类别编号")
        cmbbh1.Items.Add("固定值")
        ' Assigning Text raises TextChanged, so the handler below sets the panels for the stored
        ' type on load.
        cmbbh1.Text = LOA_SPBH_Auto_1_type
        Nudbh1_lenger.Value = LOA_SPBH_Auto_1_type_lenger
        txtbh1_text.Text = LOA_SPBH_Auto_1_type_text

        txtbh2_text.Text = LOA_SPBH_Auto_2_text

        Nudbh3_lenger.Value = LOA_SPBH_Auto_3_lenger

    End Sub

    Private Sub cmbbh1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbbh1.TextChanged, cmbbh1.SelectedIndexChanged
        ' Option Compare Text governs this comparison, and any other text, including empty, shows
        ' the fixed-value panel.
        If cmbbh1.Text = "类别编号" Then
            pantext.Visible = False
            panlb.Visible = True
        Else
            pantext.Visible = True
            panlb.Visible = False
        End If
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        ' The shared values are updated before writing, so the running program and the stored
        ' parameters hold the same settings.
        LOA_SPBH_Auto = chkSPBH_Auto.Checked
        LOA_SPBH_Auto_1_type = cmbbh1.Text
        LOA_SPBH_Auto_1_type_lenger = Nudbh1_lenger.Value
        LOA_SPBH_Auto_1_type_text = txtbh1_text.Text
        LOA_SPBH_Auto_2_text = txtbh2_text.Text
        LOA_SPBH_Auto_3_lenger = Nudbh3_lenger.Value

        write_sysinfo_simp_para("商品编号自动生成", LOA_SPBH_Auto.ToString)
        write_sysinfo_simp_para("商品编号前面取值项", LOA_SPBH_Auto_1_type.ToString)
        write_sysinfo_simp_para("商品编号前面的类别编号长度", LOA_SPBH_Auto_1_type_lenger.ToString)
        write_sysinfo_simp_para("商品编号前面的固定值", LOA_SPBH_Auto_1_type_text.ToString)
        write_sysinfo_simp_para("商品编号中间编码", LOA_SPBH_Auto_2_text.ToString)
        write_sysinfo_simp_para("商品编号末尾", LOA_SPBH_Auto_3_lenger.ToString)

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Closing here writes nothing and leaves the shared values as they were.
    ''' </summary>
    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub
    Public Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        SetIcon(Me)
        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub
End Class
