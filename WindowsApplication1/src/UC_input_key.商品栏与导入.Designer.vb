Partial Class UC_input_key
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents Txtsl As System.Windows.Forms.TextBox
    Friend WithEvents BtnSelect_spbh As System.Windows.Forms.Button
    Friend WithEvents TxtSpbh As System.Windows.Forms.TextBox
    Friend WithEvents lbslname As System.Windows.Forms.Label
    Friend WithEvents 导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 从txt文件导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从Excel文件导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 从进货单导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从批发单导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从盘点单导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从报损单导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从报溢单导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从转仓单导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents 录入相同商品的处理方式ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 进行提示并选择处理方式ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 新增一行ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 数量累加在相同商品上ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 用新录入的数量覆盖相同商品的数量ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 跳过相同的商品不添加商品ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 吊牌价ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 优先使用记忆的上次进货单价ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从调拨单导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 按条件筛选导入商品ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Pansp As System.Windows.Forms.Panel
    Friend WithEvents Panrow1 As System.Windows.Forms.Panel
    Friend WithEvents Panrow2 As System.Windows.Forms.Panel
    Friend WithEvents Panthsl As System.Windows.Forms.Panel
    Friend WithEvents 查看商品ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lbspxx As Label
    Friend WithEvents 删除商品ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Paninputmode As Panel
    Friend WithEvents btnmode_khao As Button
    Friend WithEvents btnmode_simp As Button
    Friend WithEvents PanKhao As Panel
    Friend WithEvents txtkhao As TextBox
    Friend WithEvents BtnSelect_Khao As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Pansl As Panel

    Dim Already_Find_spbh As String = ""
    Dim Class_Dgv As Class_SQLRD_DT_DGV = New Class_SQLRD_DT_DGV()
    Dim SqlStr As New System.Text.StringBuilder()
    Dim Dt As New DataTable()
    Public Dwbh As String = ""
    Public Dj_Val_type As String = ""
    Public Dj_Val_Yxjy As String = ""
    Public Dgv_Name As String = ""
    Public CkName As String = ""
    Dim SP As Class_SP = New Class_SP()

    Public Sub New()
        InitializeComponent()
        lbspxx.Text = ""
        PanKhao.Visible = False
        Pansp.Visible = True
    End Sub

    Public Property Set_Th_Flag() As Boolean
        Get
            Return Th_Flag
        End Get
        Set(ByVal value As Boolean)
            Th_Flag = value
            If Not Th_Flag Then
                Line退货数量超过可退数ToolStripMenuItem.Visible = False
                退货数量超过可退数ToolStripMenuItem.Visible = False
            Else
                Line退货数量超过可退数ToolStripMenuItem.Visible = True
                退货数量超过可退数ToolStripMenuItem.Visible = True
            End If
        End Set
    End Property
End Class
