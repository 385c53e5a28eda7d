' Runs a member-record form. It configures its buttons from a work state and the user's rights,
' resets every input to defaults, shows a member's points history in a grid, and loads the card
' number given to the constructor once the window is shown. The member record lives in a Class_hy
' instance. The read, add and change wrappers copy the record between that instance and the form's
' Hyxx, and deletion leaves Hyxx untouched. Option Compare Text makes the string tests below, such
' as the empty card check and the work-state Select Case, compare as text.
Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyYgxx
Partial Public Class frmhyxx
    Inherits System.Windows.Forms.Form

    Private SqlStr As New System.Text.StringBuilder
    ''' <summary>
    ''' Holds the goods-number table bound to DGV; Clear_Val replaces it with a fresh table each
    ''' time, so earlier entries are dropped.
    ''' </summary>
    Private Dt As New DataTable
    ''' <summary>
    ''' Owns the member record and performs the reads and writes behind the wrapper functions below.
    ''' </summary>
    Private HY As New Class_hy
    ' frmhyxx.会员资料维护.vb works on the member record through HY: Hyxx is the form's copy of HY.Hyxx, taken
    ' after each read and handed back before each save.
    Private Hyxx As Class_hy._HY
    ''' <summary>
    ''' Reads the password-check mode straight from HY, so the form keeps no copy that could go
    ''' stale.
    ''' </summary>
    Private ReadOnly Property Hy_Pass_Check_Mode As Class_hy._Hy_Pass_Check_Mode
        Get
            Return HY.Hy_Pass_Check_Mode
        End Get
    End Property
    ''' <summary>
    ''' The result is HY's own success flag, and Hyxx is refreshed from HY after the call.
    ''' </summary>
    Private Function HY_Read(ByVal hykh As String, ByVal Read_Xgsp_flag As Boolean) As Boolean
        HY_Read = HY.HY_Read(hykh, Read_Xgsp_flag) : Hyxx = HY.Hyxx
    End Function
    ''' <summary>
    ''' Pushing Hyxx first sends the form's edits to HY, and pulling it back afterwards picks up
    ''' whatever HY changed while saving.
    ''' </summary>
    Private Function HY_Add(ByVal Add_Type As String) As Boolean
        HY.Hyxx = Hyxx : HY_Add = HY.HY_Add(Add_Type) : Hyxx = HY.Hyxx
    End Function
    ''' <summary>
    ''' The source card number is passed through unchanged, and Hyxx is synchronised on both sides
    ''' of the call just as in HY_Add.
    ''' </summary>
    Private Function HY_Chg(ByVal Sou_hykh As String) As Boolean
        HY.Hyxx = Hyxx : HY_Chg = HY.HY_Chg(Sou_hykh) : Hyxx = HY.Hyxx
    End Function
    ''' <summary>
    ''' Takes an array of card numbers and does not touch Hyxx, so the form's copy stays as it was
    ''' after a delete.
    ''' </summary>
    Private Function HY_Del(ByVal hykh() As String, ByVal Work_HyHB_Flag As Boolean) As Boolean
        Return HY.HY_Del(hykh, Work_HyHB_Flag)
    End Function
    Private Function Get_Simp_Hykh(ByVal Find_hykh As String, ByVal Find_mode As String) As String
        Return HY.Get_Simp_Hykh(Find_hykh, Find_mode)
    End Function
    Private Function Get_HY_New_hykh() As String
        Return HY.Get_HY_New_hykh()
    End Function
    ''' <summary>
    ''' Shared by Clear_Val, which targets DGV, and Find_sp, which targets DGVhyjfmx. Each call
    ''' reassigns the grid, table, numbering and sum settings, because the previous call's values
    ''' stay in place.
    ''' </summary>
    Private CLass_Dgv As New Class_SQLRD_DT_DGV
    ''' <summary>
    ''' An empty string means Shown loads nothing.
    ''' </summary>
    Private _Sou_hyKh As String = ""
    Public Sub New(ByVal hykh As String)
        ' This call is required by Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _Sou_hyKh = hykh
    End Sub

    ''' <summary>
    ''' F1 and F2 act only when their target control is both enabled and visible; F2 calls the
    ''' button's click handler with no event arguments.
    ''' </summary>
    Private Sub frmhyxx_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                If txthykh.Enabled And txthykh.Visible Then txthykh.Focus()
            Case Keys.F2
                If BtnSelect_hykh.Enabled And BtnSelect_hykh.Visible Then BtnSelect_hykh_Click(Me, Nothing)
        End Select
    End Sub

    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When the points feature is switched off (value 0), the points tab's controls are hidden
        ' and replaced by a notice.
        If LOA_Int_hyjf_use = 0 Then TabPage_hide(TabPage_jf, "您没有启用此项功能！")
        Fill_hylb(CmbLb)
        Fill_StoreName(cmbstorename, True, True, False)
        ' The current store is preselected only if it is already in the filled list.
        If Check_CMB_samp_strval(cmbstorename, OC_Curr_StoreName) Then cmbstorename.Text = OC_Curr_StoreName
        ' Runs last so the defaults are applied after the category and store lists exist.
        Call Clear_Val()
    End Sub
    ''' <summary>
    ''' Streams the card's points rows, ordered by date, from a reader into a new DataTable and then
    ''' into DGVhyjfmx, with row numbers and no sum columns.
    ''' </summary>
    Public Sub Find_sp(ByVal hykh As String)
        Dim SOU_Dt_first As New DataTable
        Dim SQLtxt As String
        Dim freader As OleDb.OleDbDataReader = Nothing
        Dim SumText As String = ""
        Dim SumCols_hj() As String = {""}
        Dim where_str As String = ""
        Me.Cursor = Cursors.WaitCursor
        Try
            where_str = ""
            SQLtxt = "select 日期,业务,积分变化,门店名称,机器编号,备注 "
            SQLtxt = SQLtxt & " from 会员积分表 "
            ' Doubling quotes keeps a card number like O'1 inside the literal as 'O''1'.
            SQLtxt = SQLtxt & " where 会员卡号 = '" & Replace(hykh, "'", "''") & "'"
            SQLtxt = SQLtxt & " order  by 日期"

            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            Call CNmain.RunSql(SQLtxt, freader)

            SOU_Dt_first = New DataTable
            CLass_Dgv.T_Dt = SOU_Dt_first
            CLass_Dgv.T_SQLreader = freader
            CLass_Dgv.T_Dgv = DGVhyjfmx
            CLass_Dgv.T_Sumcol_Text = SumText
            CLass_Dgv.T_Sumcol_hjcols = SumCols_hj
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Me.Name & "." & DGVhyjfmx.Name
            Call CLass_Dgv.OC_SQLreader_fill_DT()
            Call CLass_Dgv.OC_Dt_To_Dgv()
        Catch ex As Exception
            MsgBox("统计出错！" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Closes the reader only if RunSql assigned one; this runs whether the fill succeeded
            ' or failed.
            If IsNothing(freader) = False Then freader.Close()
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub
    Private Sub frmhyxx_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Loading waits for Shown so the record appears in a window that is already visible.
        If _Sou_hyKh <> "" Then
            Call Load_hyxx(_Sou_hyKh, True)
        End If
    End Sub

    ''' <summary>
    ''' Hides every action button, then re-shows them according to the state and the user's rights.
    ''' Example: 更改会员 with change but not delete rights shows BtnChg, BtnCls and BtnSelect_hykh and
    ''' leaves BtnDel hidden.
    ''' </summary>
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        BtnAdd.Visible = False
        btnAdd_Set.Visible = False
        BtnChg.Visible = False
        BtnDel.Visible = False
        BtnCls.Visible = False
        bh_Add_1_ToolStripMenuItem.Visible = False

        LBmain.Text = _Work_State_str
        Me.Text = _Work_State_str
        LBmain.Text = _Work_State_str
        Me.Text = _Work_State_str

        Select Case _Work_State_str
            Case "增加会员"
                ' Missing the main right closes the form and returns False; the other two rights
                ' only add buttons.
                If OC_Check_Ygqx("增加会员", True, "") = False Then
                    Me.Close()
                    Return False
                End If
                If OC_Check_Ygqx("更改会员", False, "") = True Then BtnChg.Visible = True
                If OC_Check_Ygqx("删除会员", False, "") = True Then BtnDel.Visible = True

                BtnAdd.Visible = True
                BtnAdd.BringToFront()
                BtnCls.Visible = True
                btnAdd_Set.Visible = True
                bh_Add_1_ToolStripMenuItem.Visible = True
            Case "更改会员"
                If OC_Check_Ygqx("更改会员", True, "") = False Then
                    Me.Close()
                    Return False
                End If
                If OC_Check_Ygqx("删除会员", False, "") = True Then BtnDel.Visible = True
                If OC_Check_Ygqx("增加会员", False, "") = True Then BtnAdd.Visible = True

                BtnChg.Visible = True
                BtnCls.Visible = True
                BtnSelect_hykh.Visible = True
            Case "删除会员"
                If OC_Check_Ygqx("删除会员", True, "") = False Then
                    Me.Close()
                    Return False
                End If
                BtnDel.Visible = True
            ' Any other string, including an empty one, is treated as view-only. Lacking the view
            ' right returns False with a message, but the form is not closed.
            Case Else
                If OC_Check_Ygqx("查看会员", False, "") = False Then
                    Call MessageBox.Show("您没有查看会员的权限！", "权限不足", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If
                bh_Add_1_ToolStripMenuItem.Visible = True
        End Select
        Return True
    End Function
    Public Sub Clear_Val()
        Me.Cursor = Cursors.WaitCursor
        Try
            LbSou_hykh.Text = ""
            txthykh.Text = ""
            TxTxm.Text = ""
            txtzk.Text = 1.ToString(OC_format_ZK_Xsd)
            txtzjh.Text = ""
            ' Birthday defaults to 1901-01-01 through the three spinners; a value outside a
            ' spinner's range throws, and the Catch reports the failure.
            NUDsr_year.Value = 1901
            NUDsr_month.Value = 1
            NUDsr_day.Value = 1
            txtdh.Text = ""
            txtsj.Text = ""
            txtdz.Text = ""
            txtemail.Text = ""
            chkwxhy.Checked = False
            txtwxopenid.Text = ""
            txtqq.Text = ""
            CmbLb.Text = ""
            txtpass.Text = ""
            chkstop.Checked = False
            chknoyh.Checked = False

            txtknye.Text = "0.00"
            txtJE_LsWfQk.Text = "0.00"
            txtJE_SjYe.Text = "0.00"
            txtJE_Allow_TzXf_Sx.Text = "0.00"
            txtJE_SyKyed.Text = "0.00"

            txtbz.Text = ""
            DTPcreat_rq.Value = Now
            txtXfcs_AlreadyUse1.Text = "0"
            txtnewsale_rq.Text = ""
            txtsaletotalje.Text = "0.00"
            txtMaxJe.Text = "0.00"
            txtFdspfdje.Text = "0.00"
            txtFdspSaleJe.Text = "0.00"
            chknochg.Checked = True

            txtjfds.Text = "0"

            chkxfcs.Checked = False
            txtxfcs.Text = "0"
            txtXfcs_AlreadyUse2.Text = "0"
            txtxfcs_sy.Text = "0"
            chkxfsj.Checked = False
            DTPXfsj_Start.Value = Now
            DTPXfsj_End.Value = Now

            txthykh.Focus()

            txttjr.Text = ""

            ' Rebuilds a 50-row grid numbered 1 to 50 with blank goods numbers, and makes it
            ' editable so numbers can be typed in.
            Dt = New DataTable
            Dt.Columns.Add("序号", GetType(Int32))             '定义一个字段
            Dt.Columns.Add("商品编号", GetType(String))             '定义一个字段

            CLass_Dgv.T_Add_NO = False
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_RowHeadersVisible = False
            CLass_Dgv.T_Sumcol_hjcols = New String() {}
            CLass_Dgv.T_Sumcol_Text = ""
            Dim dr As DataRow
            Dim I As Int32 = 1
            For I = 1 To 50
                dr = Dt.Rows.Add
                dr("序号") = I
                dr("商品编号") = ""
            Next I
            CLass_Dgv.OC_Dt_To_Dgv()

            DGV.ReadOnly = False
        Catch ex As Exception
            MsgBox("清空失败！" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Hides every control already on the page, then adds a red label that is centred horizontally
    ''' by its width and alignment. Layout errors are ignored because the label has already been
    ''' added.
    ''' </summary>
    Private Sub TabPage_hide(ByVal Tpage As TabPage, ByVal DispText As String)
        Dim _y As Control
        For Each _y In Tpage.Controls
            _y.Visible = False
        Next
        Dim lb As New Label
        lb.Text = DispText
        Tpage.Controls.Add(lb)
        Try
            lb.Font = New Font("宋体", 15, FontStyle.Bold)

            ' Vertical centring example: a page 300 high with a label 23 high gives (300-23)/2 =
            ' 138.5, which is stored as 138 after the Integer conversion rounds to even.
            lb.Top = (Tpage.Height - lb.Height) / 2

            lb.Width = Tpage.Width                             '自动居中
            lb.TextAlign = ContentAlignment.MiddleCenter    '自动居中
            lb.ForeColor = Color.Red
            lb.BringToFront()
            lb.Refresh()
        Catch ex As Exception
        End Try
    End Sub

End Class
