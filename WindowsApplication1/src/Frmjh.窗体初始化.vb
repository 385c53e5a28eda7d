' Drives the purchase receipt entry window through its life. The constructor checks the view right
' and then sets Cur_Dj_Type. Every setter of Cur_Dj_Type, TH_Flag and ZF_Flag calls Set_Text,
' which keeps the title, labels and colours in step with those flags. On load, Clear_val resets
' the inputs, and Set_Window_Work_State then locks editing or closes the form depending on the
' user's rights. On closing, the user is asked to confirm when there are unsaved rows, then the
' temp save keyed by TempSave_Djbh_Rq is deleted and the price-panel choice is written back.
' Option Compare Text makes the string comparisons and Select Case labels here case-insensitive.
Option Compare Text

Imports WindowsApplication1.Mdl_全局变量
Imports WindowsApplication1.MyYgxx
Imports WindowsApplication1.MyTempSave
Imports WindowsApplication1.MyDJBH
Imports WindowsApplication1.MyProg


Partial Public Class Frmjh
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These two editors are added to DGV's own Controls in my_Load and start hidden.
    ''' </summary>
    Private WithEvents CmbBzqDw As New ComboBox
    Private WithEvents MaskTxt_Scrq_Dqrq As New MaskedTextBox

    ''' <summary>
    ''' When Check_Qx_Flag is true and the view right fails, the constructor exits before
    ''' Cur_Dj_Type is assigned, so Set_Text never runs from here.
    ''' </summary>
    Sub New(ByVal Dj_Typ As String, ByVal Check_Qx_Flag As Boolean)

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        MyProg.Mdl_公共子程序.SetIcon(Me)
        If Check_Qx_Flag Then
            If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("采购进货_查看单据", True, "") Then Me.Close() : Exit Sub
        End If
        Cur_Dj_Type = Dj_Typ
    End Sub

    Public Property Cur_Dj_Type() As String
        Get
            Return _Cur_Dj_Type
        End Get
        Set(ByVal value As String)
            _Cur_Dj_Type = value
            ' Choosing the price-adjustment type also sets TH_Flag, whose setter calls Set_Text as
            ' well, so Set_Text runs twice. Setting any other type never clears TH_Flag back to
            ' False.
            If _Cur_Dj_Type = YwDj_Type.Jh_cjtzd Then TH_Flag = True
            Set_Text()
        End Set
    End Property

    ''' <summary>
    ''' Both read-only properties hand back the form's arrays themselves, so a caller that writes
    ''' into them changes the form's own data.
    ''' </summary>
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

    Dim YwDjTable As New Class_Ywdj_Table
    ''' <summary>
    ''' Key passed to Del_ALL when the form closes.
    ''' </summary>
    Dim TempSave_Djbh_Rq As String = ""

    Private Sub Frmjh_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Confirmation is asked only when the flag is on, the save button is both enabled and
        ' visible, and the grid holds rows. Answering No cancels the close and also skips the
        ' cleanup and the setting write below.
        If Close_Window_Prompt_Flag Then
            If BtnSave.Enabled And BtnSave.Visible Then
                If DGV.Rows.Count > 0 Then
                    If MsgBox("表格里已录入了记录，您确认要关闭吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            End If
        End If
        Del_ALL(TempSave_Djbh_Rq)
        ' The checkbox is stored as 1 or 0 and persisted as text. my_Load turns it back into a
        ' tick only when the value equals 1.
        Loc_int_input_jhjg_jhd = IIf(chkdisp_jhjr.Checked, 1, 0)
        write_gsxx_simp_para("单据录入商品_进货单_显示进货价格信息", Loc_int_input_jhjg_jhd.ToString)
    End Sub

    Private Sub Frmjh_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Each shortcut is guarded by its button's Visible/Enabled state, so once Lock_All hides
        ' Btncls and Btndelrow, F4 and F7 do nothing.
        Select Case e.KeyCode
            Case Keys.F2
                If Uc_Gys1.Enabled Then Uc_Gys1.cmbgys.SetBh(GYS.Select_Bh())
            Case Keys.F3
                If BtnSelect_spbh.Visible Then BtnSelect_spbh_Click(Me, Nothing)
            Case Keys.F1
                If TxtSpbh.Visible And TxtSpbh.Enabled Then TxtSpbh.Focus()
            Case Keys.F4
                ' The integer 1 converts to True, so this clear asks for confirmation first. The
                ' load-time Clear_val(0) does not.
                If Btncls.Visible Then Clear_val(1)
            Case Keys.F7
                If Btndelrow.Visible Then Del_Row()
            Case Keys.F5
                If btnFind_dj.Visible And btnFind_dj.Enabled Then btnFind_dj_Click(Me, Nothing)
            Case Keys.F10
                If btnupdj.Visible And btnupdj.Enabled Then btnupdj_Click(Me, Nothing)
            Case Keys.F11
                If btnnextdj.Visible And btnnextdj.Enabled Then btnnextdj_Click(Me, Nothing)
        End Select
    End Sub

    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SysVal_read("供应商")
        Clear_val(0)

        Me.DGV.Controls.Add(MaskTxt_Scrq_Dqrq)
        Me.DGV.Controls.Add(CmbBzqDw)
        CmbBzqDw.Items.Clear()
        CmbBzqDw.Items.Add("月")
        CmbBzqDw.Items.Add("天")
        ' The mask holds eight digits, so the text produced by OC_format_Date must line up with it
        ' to display correctly.
        MaskTxt_Scrq_Dqrq.Mask = "0000年00月00日"
        MaskTxt_Scrq_Dqrq.Text = DateTime.Today.ToString(Mdl_全局变量.OC_format_Date)
        MaskTxt_Scrq_Dqrq.InsertKeyMode = InsertKeyMode.Overwrite
        MaskTxt_Scrq_Dqrq.Visible = False
        CmbBzqDw.Visible = False
        Fill_JgType(cmbJgType)
        cmbJgType.Text = LOA_Str_JgType_Jh

        Me.chkdisp_jhjr.Checked = IIf(Loc_int_input_jhjg_jhd = 1, True, False)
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
    ''' The price-adjustment type takes priority over TH_Flag. In that branch lbfkrq and
    ''' LBmain.ForeColor are left as they were. For example, a normal document with TH_Flag True and
    ''' ZF_Flag False gets a red panel, "出货仓库:" and the title "采购进货_退货单".
    ''' </summary>
    Private Sub Set_Text()

        lbcjtzd.Visible = False
        If Cur_Dj_Type = YwDj_Type.Jh_cjtzd Then
            lbcjtzd.Visible = True
            Pan_btn.BackColor = Color.DarkViolet
            Lbck.Text = "退款仓库:"
            lbyfje.Text = "已收金额:"
            lbyfzk.Text = "应收金额:"
            If Not ZF_Flag Then
                LBmain.Text = "差价调整单"
            Else
                LBmain.Text = "差价调整单【已作废】"
            End If
        Else

            If Not TH_Flag Then
                Pan_btn.BackColor = Color.Silver
                Lbck.Text = "存放仓库:"
                lbfkrq.Text = "付款日期:"
                lbyfje.Text = "已付金额:"
                lbyfzk.Text = "应付金额:"
            Else
                Pan_btn.BackColor = Color.Red
                Lbck.Text = "出货仓库:"
                lbfkrq.Text = "收款日期:"
                lbyfje.Text = "已收金额:"
                lbyfzk.Text = "应收金额:"
            End If
            If Not ZF_Flag Then
                LBmain.ForeColor = Color.Black
            Else
                LBmain.ForeColor = Color.LightCoral
            End If
            If Not TH_Flag Then
                If Not ZF_Flag Then
                    LBmain.Text = "采购进货单"
                Else
                    LBmain.Text = "采购进货单【已作废】"
                End If
            Else

                If Not ZF_Flag Then
                    LBmain.Text = "采购进货_退货单"
                Else
                    LBmain.Text = "采购进货_退货单【已作废】"
                End If
            End If
        End If

        ' The window caption always mirrors the heading label.
        Me.Text = LBmain.Text
    End Sub

    Public Function Set_Window_Work_State(ByVal _Work_State_str As String, Optional ByVal Check_Qx_Flag As Boolean = True) As Boolean

        ' This runs before the state switch, so the date picker is locked in every state for users
        ' without the right.
        If Not OC_Check_Ygqx("录入单据时制单日期允许更改", False, "") Then DTPrq.Enabled = False

        Select Case _Work_State_str
            Case "查看"
                Lock_All()

            Case "新增"
                ' Plain And evaluates both checks, and the window closes only when the user holds
                ' neither save right.
                If Not OC_Check_Ygqx("采购进货_存为待审核单", False, "") And Not OC_Check_Ygqx("采购进货_存为正式单", False, "") Then
                    MsgBox("权限不够:您没有【保存为待审核单、正式单】的权限！")
                    Me.Close() : Return False
                End If

            Case "更改待审核单"
                ' Any state string not listed here falls through and returns True with nothing
                ' locked.
                If Not OC_Check_Ygqx("采购进货_待审核单_更改", False, "") Then Lock_All()

        End Select

        Return True
    End Function

    ''' <summary>
    ''' Hides or disables every input and editing menu and makes the grid read-only, turning the
    ''' window into a viewer.
    ''' </summary>
    Private Sub Lock_All()
        BtnSave.Visible = False
        Uc_Gys1.LockAll()
        Btncls.Visible = False
        Btndelrow.Visible = False
        PanInput_sp.Visible = False

        cmbJgType.Enabled = False
        cmbck.Enabled = False
        DTPrq.Enabled = False
        dtpfkqx.Enabled = False
        cmbjsfs.Enabled = False
        txtyfje.Enabled = False
        txtqlje.Enabled = False
        cmbdjbz.Enabled = False

        DGV.ReadOnly = True
        调整折扣ToolStripMenuItem.Visible = False

        调整数量ToolStripMenuItem.Visible = False
        相同商品进行合并ToolStripMenuItem.Visible = False

    End Sub

    Private Sub Clear_val(ByVal Prompt_Flag As Boolean)
        If Prompt_Flag Then
            ' The prompt appears only when the grid is bound and has at least one row. Otherwise
            ' the clear proceeds silently.
            If Not IsNothing(DGV.DataSource) Then
                If DGV.Rows.Count > 0 Then
                    If MessageBox.Show("您确认要将当前窗口录入的内容清空吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
                End If
            End If
        End If

        Uc_Gys1.Fill_Val(True, TxtSpbh)
        Uc_Gys1.cmbgys.Text = ""
        Dgv_init()
        Sou_djbh = ""
        Sou_Dj_Type = ""
        ' The new number is always requested for the regular receipt type, whatever Cur_Dj_Type
        ' holds.
        Txtdjbh.Text = GetORSet_New_Djbh(YwDj_Type.Jh_zsd, False, True)
        DTPrq.Value = Now
        ' This depends on DTPrq having just been set to Now, so that the serial is drawn for
        ' today.
        txtdrlsh.Text = GYS.Get_New_jhdrLsh(DTPrq.Value)
        Txtgyslsh.Text = ""
        Fill_Ywdjbz(cmbdjbz)
        Fill_Ck(cmbck, YwDj_Type.Jh_zsd, False, True, True)
        Fill_JSFS(cmbjsfs, YwDj_Type.Jh_zsd, False)
        dtpfkqx.Value = Now
        cmbdjbz.Text = ""
        JE_Row_Chg(4, Nothing, 0, 0)

        txtStoreName.Text = OC_Curr_StoreName
        txtgh.Text = OC_Curr_Gh
        lbgys_qkxx.Text = ""
        txtjqbh.Text = OC_Curr_jqbh

        Uc_Gys1.Focus()
    End Sub


    Private Sub dgvjhjr_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvjhjr.DoubleClick
        ' Double-clicking does nothing unless the history grid has a 单据编号 column and a selected
        ' row. The selected document is then opened as a regular receipt.
        If Not Check_DGV_ColName_Exist_Flag(dgvjhjr, "单据编号") Then Exit Sub
        If IsNothing(dgvjhjr.CurrentRow) Then MsgBox("请先在表格中选择一行！") : Exit Sub
        Dim Dj_BH As String = dgvjhjr.CurrentRow.Cells("单据编号").Value.ToString
        Look_YWDJ(YwDj_Type.Jh_zsd, Dj_BH, False, False)

    End Sub

    Private Sub DGVjhjr_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvjhjr.MouseUp
        If e.Button = MouseButtons.Right Then
            ' MousePosition gives screen coordinates, which is what this Show overload expects.
            ContextMenuStrip_jhjr.Show(MousePosition.X, MousePosition.Y)
        End If
    End Sub

End Class
