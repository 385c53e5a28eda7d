' Records an advance payment to a supplier and also shows saved ones read-only. On load, Clear_val
' fills a new document number, the settlement methods and defaults, and picking a supplier in
' Uc_Gys1 refreshes its balance boxes. Saving runs Check_Save, then the period and date checks,
' then writes one header with one detail line through Fkd_Add and changes the supplier's amounts,
' all in one CNmain transaction. Load_Dj, called from outside, fills the form from a saved
' document and locks it with Lock_ALL.
Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyDJ.Mdl_金额_收款单_付款单
Imports WindowsApplication1.MyDJBH.Mdl_单据编号
Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工
Imports WindowsApplication1.Mdl_数据库相关

Public Class Frmfk_yf
    Public Sub New()
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)

        ' Opening the form needs the 采购付款 permission; when the check fails the form is closed and
        ' the rest of the constructor is skipped.
        If OC_Check_Ygqx("采购付款", True, "") = False Then
            Me.Close()
            Exit Sub
        End If
    End Sub
    Private Sub me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.F5
                ' F5 opens the search only while the search button is visible and enabled, so it
                ' does nothing after Lock_ALL has hidden it for a loaded document.
                If BtnFind_dj.Visible = True And BtnFind_dj.Enabled = True Then
                    BtnFind_dj_Click(Me, Nothing)
                End If
        End Select
    End Sub
    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Clear_val()
    End Sub

    Private Sub Clear_val()
        ' The number shown here is for display; after a save the box shows the number Fkd_Add
        ' returns instead.
        Txtdjbh.Text = GetORSet_New_Djbh(YwDj_Type.Fkd, False, True)

        Fill_JSFS(cmbjsfs, YwDj_Type.Jh_zsd, False)
        DTPrq.Value = Now
        cmbdjbz.Text = ""

        txtStoreName.Text = OC_Curr_StoreName
        txtgh.Text = OC_Curr_Gh

        Fill_Ywdjbz(cmbdjbz)
        Uc_Gys1.Fill_Val(True, DTPrq)
        txtje.Text = ""

        ' The four balance boxes start at zero, formatted with LOA_Str_dj_xsd, until a supplier is
        ' picked.
        txtzje.Text = 0.ToString(LOA_Str_dj_xsd)
        txtyfje.Text = 0.ToString(LOA_Str_dj_xsd)
        txtqlje.Text = 0.ToString(LOA_Str_dj_xsd)
        txtyfzk.Text = 0.ToString(LOA_Str_dj_xsd)
    End Sub
    ''' <summary>
    ''' Reloads the chosen supplier's balances through Get_Gys_Je, which fills the five variables
    ''' passed in; the second box shows two of them added, so 100 and 20 display as 120.
    ''' </summary>
    Private Sub Uc_Gys1_TabIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Uc_Gys1.TabIndexChanged
        Dim gys_Qcqk As Decimal
        Dim gys_Qcyf As Decimal
        Dim Gys_Qcys As Decimal
        Dim Gys_Qcze As Decimal
        Dim gys_Qcsk As Decimal

        Dim gys As New Class_GYS
        gys.Get_Gys_Je(Uc_Gys1.GetBh, gys_Qcqk, gys_Qcyf, Gys_Qcys, Gys_Qcze, gys_Qcsk)
        txtzje.Text = gys_Qcqk.ToString(LOA_Str_dj_xsd)
        txtyfje.Text = (gys_Qcyf + Gys_Qcys).ToString(LOA_Str_dj_xsd)
        txtqlje.Text = Gys_Qcze.ToString(LOA_Str_dj_xsd)
        txtyfzk.Text = gys_Qcsk.ToString(LOA_Str_dj_xsd)

    End Sub

    ''' <summary>
    ''' Checks run in order supplier, settlement method, amount; the first failure shows a message,
    ''' moves focus to that field and returns False.
    ''' </summary>
    Private Function Check_Save() As Boolean
        If Uc_Gys1.Check_gys_Exist() = False Then
            MsgBox("您还没有选择供应商，不能保存！")
            Uc_Gys1.cmbgys.Focus()
            Return False
        End If
        If cmbjsfs.Text = "" Then
            MsgBox("您还没有选择结算方式，不能保存！")
            cmbjsfs.Focus()
            Return False
        End If

        If txtje.Text = "" Then
            MsgBox("您还没有录入金额，不能保存！")
            txtje.Focus()
            Return False
        End If
        Try
            ' An entry such as abc makes CDec throw and lands in the Catch; a valid one such as
            ' 12.5 is written back in the LOA_Str_dj_xsd format, so save_dj later reads the
            ' formatted text.
            Dim tmpje As Decimal = CDec(txtje.Text)
            If tmpje = 0 Then
                MsgBox("您还没有录入金额，不能保存！")
                txtje.Focus()
                Return False
            End If
            txtje.Text = tmpje.ToString(LOA_Str_dj_xsd)
        Catch ex As Exception
            MsgBox("录入金额有误，不能保存！")
            txtje.Focus()
            Return False
        End Try
        Return True
    End Function
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Try
            ' Disabling the button first blocks a second click during the save; Finally turns it
            ' back on whether save_dj succeeds, returns False or throws.
            If BtnSave.Enabled = False Then Exit Sub
            BtnSave.Enabled = False
            save_dj()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("单据保存操作失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            BtnSave.Enabled = True
        End Try
    End Sub

    Private Function save_dj() As Boolean
        If Not Check_Save() Then
            Return False
        End If
        ' These checks run before the transaction starts, so a refusal here leaves nothing to roll
        ' back.
        If Not END_QCJZ(False) Then
            Return False
        End If
        If Not Check_JZ_Date(DTPrq.Value) Then
            Return False
        End If

        Me.Cursor = Cursors.WaitCursor

        ' From here to Commit is one transaction, so the payment document and the supplier amount
        ' change are kept or dropped together.
        CNmain.BeginTransaction()
        Try
            Dim dj_je As Decimal = CDec(txtje.Text)
            ' Check_Save has already rejected zero, so on this path the document is always
            ' written.
            If dj_je <> 0 Then
                Dim ZB_Fkd As New _DJStruct_Fkd_ZB
                ZB_Fkd.djbh = ""
                ZB_Fkd.Bz = cmbdjbz.Text
                ' Stored as type Yfkd with no source document; only Fkje carries the amount, while
                ' DjJe, Qlje and Dec_YFkje stay zero.
                ZB_Fkd.DjType = YwDj_Type.Yfkd
                ZB_Fkd.DjType_djbh = ""
                ZB_Fkd.DwType = YwDj_DwType.Gys
                ZB_Fkd.DwType_Dwbh = Uc_Gys1.GetBh
                ZB_Fkd.DjJe = 0
                ZB_Fkd.Fkje = dj_je
                ZB_Fkd.Qlje = 0
                ZB_Fkd.Dec_YFkje = 0

                ZB_Fkd.StoreName = OC_Curr_StoreName
                ZB_Fkd.Jsr = OC_Curr_Gh
                ZB_Fkd.Jsfs = cmbjsfs.Text
                ZB_Fkd.Rq = DTPrq.Value
                ZB_Fkd.Jqbh = OC_Curr_jqbh


                Dim mx_Fkd As New _DJStruct_Fkd_mx
                mx_Fkd.djbh = ""
                mx_Fkd.Xh = 1
                mx_Fkd.Rq = ZB_Fkd.Rq
                mx_Fkd.Fkqx = ""


                mx_Fkd.Zje = 0
                mx_Fkd.Sou_Qkje = 0
                mx_Fkd.BcFkje = ZB_Fkd.Fkje
                mx_Fkd.BcQlje = 0

                ' For an entry of 500 this gives 0 - 500 - 0 = -500.
                mx_Fkd.New_Qkje = mx_Fkd.Zje - mx_Fkd.BcFkje - mx_Fkd.BcQlje
                mx_Fkd.Ywlx = ZB_Fkd.DjType
                mx_Fkd.Ywlx_djbh = ZB_Fkd.DjType_djbh

                Dim tmp_djbh As String = ""
                ' An empty number returned by Fkd_Add means the document was not added and leads
                ' to Save_Err.
                tmp_djbh = Fkd_Add(ZB_Fkd, New _DJStruct_Fkd_mx() {mx_Fkd})
                If tmp_djbh = "" Then
                    GoTo Save_Err
                End If
                Txtdjbh.Text = tmp_djbh
            End If

            Dim gys As New Class_GYS
            ' The entered amount goes in the fourth numeric argument of Gys_Je_Chg; a False result
            ' also leads to Save_Err.
            If Not gys.Gys_Je_Chg(Uc_Gys1.GetBh, 0, 0, dj_je, 0) Then
                GoTo Save_Err
            End If

            CNmain.Commit()
            MsgBox("单据保存操作成功！")
            ' After commit the form is reset for the next entry, which also shows a new document
            ' number.
            Clear_val()
            Return True

        Catch ex As Exception
            CNmain.Rollback()
            MsgBox("单据保存操作失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
        End Try

' Reached only by GoTo from the two failure checks above; it rolls back the open transaction and
' returns False without a message.
Save_Err:
        CNmain.Rollback()
        Me.Cursor = Cursors.Default
        Return False
    End Function

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub BtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHelp.Click
        Show_Help("采购业务")
    End Sub

    Private Sub BtnFind_dj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind_dj.Click
        Dim frmchild As New Frmfk_find
        If frmchild Is Nothing OrElse frmchild.IsDisposed Then
            Exit Sub
        End If
        frmchild.Show()
    End Sub
    ''' <summary>
    ''' Fills the form from the stored payment document numbered djbh; quotes in djbh are doubled
    ''' before it goes into the SQL, and only rows of type Yfkd match. Returns False when no row is
    ''' found or reading fails.
    ''' </summary>
    Public Function Load_Dj(ByVal djbh As String) As Boolean
        Dim tmpsql As String = ""
        Dim myReader As OleDb.OleDbDataReader = Nothing
        Try
            tmpsql = "select * from 付款单  where [单据编号]='" & Replace(djbh, "'", "''") & "' and 单据类型='" & YwDj_Type.Yfkd & "'"
            CNmain.RunSql(tmpsql, myReader)
            If Not myReader.HasRows Then
                Return False
            End If
            myReader.Read()

            Txtdjbh.Text = myReader.Item("单据编号")
            txtStoreName.Text = myReader.Item("门店名称")
            txtgh.Text = myReader.Item("经手人")
            Uc_Gys1.SetBh(myReader.Item("单位类型_单位编号"))

            DTPrq.Value = myReader.Item("日期")
            cmbjsfs.Text = myReader.Item("结算方式")

            txtje.Text = OC_DbFiledVal_Ret_DecimalVal(myReader.Item("付款金额")).ToString(LOA_Str_dj_xsd)
            cmbdjbz.Text = myReader.Item("单据备注")

            ' A loaded document is view-only, and its four balance boxes are left blank.
            Lock_ALL()
            txtzje.Text = ""
            txtqlje.Text = ""
            txtyfje.Text = ""
            txtyfzk.Text = ""
            Return True
        Catch ex As Exception
            MsgBox("读取单据失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(myReader) Then
                myReader.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Disables every input and hides the save, search and help buttons; no code in this form turns
    ''' them back on.
    ''' </summary>
    Private Sub Lock_ALL()
        Uc_Gys1.LockAll()
        DTPrq.Enabled = False
        cmbjsfs.Enabled = False
        txtje.Enabled = False
        cmbdjbz.Enabled = False

        BtnSave.Visible = False
        BtnFind_dj.Visible = False
        BtnHelp.Visible = False
    End Sub
End Class
