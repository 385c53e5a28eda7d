' Sets up and steers the wholesale sale document form. The constructor checks the view permission
' and stores the document type, and assigning the price-difference adjustment type raises TH_Flag,
' whose setter (like ZF_Flag's) reruns Set_Text to relabel captions and colours. Load reads
' customer settings, resets the entry area through Clear_val and restores the price-display
' checkbox. Callers then pass a work state to Set_Window_Work_State, which may lock every input
' through Lock_All. Closing can ask for confirmation, then deletes the temporary save files and
' stores the checkbox choice. Option Compare Text makes the string comparisons here
' case-insensitive.
Option Compare Text
Imports System.Text
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class frmpf
    Inherits System.Windows.Forms.Form

    Dim YwDjTable As New Class_Ywdj_Table
    ''' <summary>
    ''' Key passed to Del_ALL on closing; nothing in this file assigns it, so it stays empty unless
    ''' set elsewhere.
    ''' </summary>
    Dim TempSave_Djbh_Rq As String = ""
    Private CONST_Fsl_Color As System.Drawing.Color = System.Drawing.Color.Coral
    Private CONST_Zsl_Color As System.Drawing.Color = System.Drawing.Color.White
    Public Sou_djbh As String = ""
    Public Sou_Dj_Type As String = ""
#Region "定义DGV变量"
    ''' <summary>
    ''' Each array holds 101 slots (indexes 0 to 100); the read-only properties below hand out the
    ''' arrays themselves, so callers can change their elements.
    ''' </summary>
    Dim DGVCOL_name(100) As String
    Dim DGVCOL_Type(100) As Type
    Dim DGVCOL_DispFlag(100) As Boolean
    Dim DGVCOL_Sort(100) As String
#End Region
    Dim KH As New Class_Kh
    Dim Class_Dgv As New Class_SQLRD_DT_DGV '用于DGV相关操作

    Dim SqlStr As New StringBuilder
    Dim Dt As New DataTable
    Dim Sp As New Class_SP
    Dim Item_Type As String = "商品"

    ''' <summary>
    ''' With Check_Qx_Flag False the view permission is not checked at all.
    ''' </summary>
    Public Sub New(ByVal Dj_Typ As String, ByVal Check_Qx_Flag As Boolean)
        InitializeComponent()
        If Check_Qx_Flag Then
            If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("批发销售_查看单据", True, "") Then
                Me.Close() : Exit Sub
            End If
        End If

        Cur_Dj_Type = Dj_Typ
    End Sub

    Public Property Cur_Dj_Type() As String
        Get
            Return _Cur_Dj_Type
        End Get
        Set(ByVal value As String)
            _Cur_Dj_Type = value
            ' Only the price-difference adjustment type sets TH_Flag, and it is set to True; no
            ' other type clears it.
            If _Cur_Dj_Type = Mdl_全局变量.YwDj_Type.pf_cjtzd Then
                TH_Flag = True
            End If
        End Set
    End Property
    Public ReadOnly Property Get_DGVCOL_Name() As String()
        Get
            Return DGVCOL_name
        End Get
    End Property
    Public ReadOnly Property Get_DGVCOL_DispFlag() As Boolean()
        Get
            Return DGVCOL_DispFlag
        End Get
    End Property

    Private Sub frmpf_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Mdl_全局变量.Close_Window_Prompt_Flag Then '询问是否真的不保存就要退出窗体了吗？
            ' Asks only while saving is possible and the grid holds rows; answering No cancels the
            ' close before temp files are deleted or the setting is written.
            If Me.BtnSave.Enabled And Me.BtnSave.Visible Then '保存按动是可以进行的，即处在正常的要进行保存的情景下
                If DGV.Rows.Count > 0 Then
                    If MsgBox("表格里已录入了记录，您确认要关闭吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then e.Cancel = True : Exit Sub
                End If
            End If
        End If
        MyTempSave.Mdl_临时文件.Del_ALL(TempSave_Djbh_Rq)

        ' IIf returns Object, so 1 or 0 is converted on assignment; the value is then written back
        ' as text so Load can restore the checkbox next time.
        Loc_int_input_xsjg_pfd = IIf(chkdisp_xsjr.Checked, 1, 0)
        write_gsxx_simp_para("单据录入商品_批发单_显示销售价格信息", Loc_int_input_xsjg_pfd.ToString)
    End Sub

    Private Sub my_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Mdl_填充.SysVal_read("客户")
        Clear_val(False)

        Fill_JgType(cmbJgType)
        cmbJgType.Text = Mdl_全局变量.LOA_Str_JgType_Pf

        ' Any stored value other than 1 leaves the box unchecked.
        chkdisp_xsjr.Checked = IIf(Loc_int_input_xsjg_pfd = 1, True, False)
    End Sub
    Public Property ZF_Flag() As Boolean
        Get
            Return _Zf_Flag
        End Get
        Set(ByVal value As Boolean)
            _Zf_Flag = value

            Set_Text()
        End Set
    End Property
    Public Property TH_Flag() As Boolean
        Get
            Return _Th_Flag
        End Get
        Set(ByVal value As Boolean)
            _Th_Flag = value

            Set_Text()
        End Set
    End Property
    ''' <summary>
    ''' Reset lbcjtzd first so only the adjustment branch shows it.
    ''' </summary>
    Private Sub Set_Text()
        lbcjtzd.Visible = False
        ' The adjustment branch leaves lbfkrq and LBmain's colour unchanged.
        If Cur_Dj_Type = Mdl_全局变量.YwDj_Type.pf_cjtzd Then
            lbcjtzd.Visible = True
            Pan_btn.BackColor = System.Drawing.Color.DarkViolet
            Lbck.Text = "退款仓库:"

            lbysje.Text = "已付金额:"
            lbyszk.Text = "应付金额:"
            If Not ZF_Flag Then
                LBmain.Text = "差价调整单"
            Else
                LBmain.Text = "差价调整单【已作废】"
            End If
        Else
            ' TH_Flag picks the caption set: False gives the sale wording (receipt, receivable),
            ' True gives the return wording (payment, payable).
            If Not TH_Flag Then
                Pan_btn.BackColor = System.Drawing.Color.Silver
                Lbck.Text = "出货仓库:"
                lbfkrq.Text = "收款日期:"
                lbysje.Text = "已收金额:"
                lbyszk.Text = "应收金额:"
            Else
                Pan_btn.BackColor = System.Drawing.Color.Red
                Lbck.Text = "存放仓库:"
                lbfkrq.Text = "付款日期:"
                lbysje.Text = "已付金额:"
                lbyszk.Text = "应付金额:"
            End If
            If Not ZF_Flag Then

                LBmain.ForeColor = Color.Black

            Else
                LBmain.ForeColor = Color.LightCoral
            End If

            ' The titles combine both flags, e.g. TH_Flag True and ZF_Flag True gives the voided
            ' return title.
            If Not TH_Flag Then
                If Not ZF_Flag Then
                    LBmain.Text = "批发销售单"
                Else
                    LBmain.Text = "批发销售单【已作废】"
                End If
            Else
                If Not ZF_Flag Then
                    LBmain.Text = "批发销售_退货单"
                Else
                    LBmain.Text = "批发销售_退货单【已作废】"
                End If
            End If
        End If
        Me.Text = LBmain.Text
    End Sub
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        ''外部调用本方法传入当前窗体的工作状态
        ''规范为：查看 、 新增 、 更改待审核单
        '判断当前登录人员是否有制单日期加载的权限，如果没有，则控件不可操作
        If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("录入单据时制单日期允许更改", False, "") Then DTPrq.Enabled = False
        ' A state string other than the three listed falls through and returns True with nothing
        ' changed.
        Select Case _Work_State_str
            Case "查看"
                Me.Lock_All()
            Case "新增"
                ' Holding either save permission is enough; only lacking both closes the form and
                ' returns False.
                If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("批发销售_存为待审核单", False, "") And Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("批发销售_存为正式单", False, "") Then
                    MsgBox("权限不够:您没有【保存为待审核单、正式单】的权限！") '单据开单时，有保存为待审核单、正式单的权限，才可以进行新单录入
                    Me.Close()
                    Return False
                End If
            Case "更改待审核单"
                If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("批发销售_待审核单_更改", False, "") Then
                    ' Without change permission the form stays open read-only, and the result is
                    ' still True.
                    Lock_All()
                    Return True
                End If
        End Select
        Return True
    End Function

    Private Sub Lock_All()
        BtnSave.Visible = False
        Uc_kh1.LockAll()
        Btncls.Visible = False
        Btndelrow.Visible = False
        PanInput_sp.Visible = False
        cmbJgType.Enabled = False
        cmbck.Enabled = False
        DTPrq.Enabled = False
        dtpskqx.Enabled = False
        cmbjsfs.Enabled = False
        txtysje.Enabled = False
        txtqlje.Enabled = False
        cmbdjbz.Enabled = False
        cmbywy.Enabled = False
        DGV.ReadOnly = True '设置DataGridView控件为只读
        调整折扣ToolStripMenuItem.Visible = False
        调整数量ToolStripMenuItem.Visible = False
        相同商品进行合并ToolStripMenuItem.Visible = False
    End Sub
    Private Sub Clear_val(ByVal Prompt_Flag As Boolean)
        ' With Prompt_Flag False, or when the grid has no data source or rows, everything clears
        ' without asking.
        If Prompt_Flag Then
            If Not IsNothing(DGV.DataSource) Then
                If DGV.Rows.Count > 0 Then
                    If MessageBox.Show("您确认要将当前窗口录入的内容清空吗？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub
                End If
            End If
        End If
        Dgv_init()
        Sou_djbh = ""
        Sou_Dj_Type = ""
        ' Fetches a new number for the formal wholesale type, whatever Cur_Dj_Type holds.
        Txtdjbh.Text = MyDJBH.Mdl_单据编号.GetORSet_New_Djbh(YwDj_Type.Pf_zsd, False, True)
        ' Uses DTPrq's value as it stands before the reset to Now a few lines below.
        txtdrlsh.Text = KH.Get_New_pfdrLsh(DTPrq.Value)
        Txtkhlsh.Text = ""
        Fill_Ywdjbz(cmbdjbz)
        Fill_Ck(cmbck, YwDj_Type.Pf_zsd, False, True, True)
        Fill_JSFS(cmbjsfs, YwDj_Type.Pf_zsd, False)
        Fill_Yggh_Only_StoreName(cmbywy, OC_Curr_StoreName)
        DTPrq.Value = Now
        dtpskqx.Value = Now
        cmbdjbz.Text = ""
        JE_Row_Chg(4, Nothing, 0D, 0D)
        txtStoreName.Text = OC_Curr_StoreName
        txtgh.Text = OC_Curr_Gh
        Uc_kh1.Fill_Val(True, TxtSpbh)
        Uc_kh1.cmbkh.Text = ""
        lbkh_qkxx.Text = ""
        txtjqbh.Text = OC_Curr_jqbh
        Uc_kh1.Focus()
    End Sub

    Private Sub DGVxsjr_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvxsjr.MouseUp
        Select Case e.Button '确定鼠标操作
            Case MouseButtons.Right
                '按鼠标右键时，弹出菜单
                Me.ContextMenuStrip_xsjr.Show(Windows.Forms.Control.MousePosition.X, Windows.Forms.Control.MousePosition.Y) '弹出菜单   
        End Select
    End Sub

    ''' <summary>
    ''' Enter moves focus forward through tab-stop controls, wrapping at the end, so these fields
    ''' can be filled from the keyboard.
    ''' </summary>
    Private Sub focusmove_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpskqx.KeyDown, cmbjsfs.KeyDown, txtqlje.KeyDown, txtysje.KeyDown, DTPrq.KeyDown, cmbck.KeyDown, cmbdjbz.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
            If TypeOf (sender) Is ComboBox Then
                Dim tmp_str As String = DirectCast(sender, ComboBox).Name.ToUpper
            End If
            If TypeOf (sender) Is TextBox Then

                Dim textbox_name_str As String = DirectCast(sender, TextBox).Name.ToUpper
                ' Option Compare Text makes this Case match case-insensitive, so it matches even
                ' though the name was upper-cased.
                Select Case textbox_name_str
                    Case txtqlje.Name '此分支存在的原因是txtqlje.Name.Vb定义的名称为txtqlje,而windows窗体设计器中定义的名称为txtqlje,此处为使大小写统一，统一转换成大写来进行直接对比
                        If BtnSave.Enabled And BtnSave.Visible Then BtnSave.Focus()
                End Select
            End If
        End If
    End Sub

End Class
