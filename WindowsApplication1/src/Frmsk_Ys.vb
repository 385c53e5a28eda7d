' Records a customer advance payment and can also show a stored one read-only. Saving builds a
' receipt with one detail line, stores it and raises the customer's received balance, all inside
' one database transaction. Loading resets the form through Clear_val, and changing the customer
' refreshes the balance boxes. save_dj runs validation and the period and date checks, then calls
' Skd_Add and Kh_Je_Chg in that order, committing only when both succeed. Load_Dj fills the fields
' from the database and then calls Lock_ALL, so nothing can be edited or saved. Option Compare
' Text makes string comparisons in the file case-insensitive.
Option Compare Text

Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx
Imports WindowsApplication1.MyDJBH
Imports WindowsApplication1.MyDJ

Public Class frmsk_ys
    '销售预收款


    Public Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        ' If the "销售收款" permission check fails, the form is closed straight after construction.
        If OC_Check_Ygqx("销售收款", True, "") = False Then
            Me.Close()
        End If


    End Sub
    Private Sub me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        '按键操作
        Select Case e.KeyCode
            Case Keys.F5
                ' F5 opens the search window only while its button is usable, so once Lock_ALL
                ' hides the button the key does nothing.
                If Me.BtnFind_dj.Visible = True And Me.BtnFind_dj.Enabled = True Then
                    BtnFind_dj_Click(Me, Nothing)
                End If

            Case Else
        End Select

    End Sub


    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '当窗体加载时，全部空控件、填充所有下拉列表、所有信息

        Call Clear_val()

    End Sub
    Private Sub Clear_val()

        ' The number shown here is for display only: save_dj passes an empty number and shows
        ' whatever Skd_Add returns.
        Txtdjbh.Text = GetORSet_New_Djbh(YwDj_Type.Skd, False, True)
        Call Fill_JSFS(cmbjsfs, YwDj_Type.Jh_zsd, False)

        DTPrq.Value = Now
        cmbdjbz.Text = ""
        '单门店版
        txtStoreName.Text = OC_Curr_StoreName

        txtgh.Text = OC_Curr_Gh

        Call Fill_Ywdjbz(cmbdjbz)
        Uc_kh1.Fill_Val(True, DTPrq)
        txtje.Text = ""

        ' The balances start at zero, written in the same LOA_Str_dj_xsd format used for every
        ' amount on the form.
        txtzje.Text = 0.ToString(LOA_Str_dj_xsd)
        txtysje.Text = 0.ToString(LOA_Str_dj_xsd)
        txtqlje.Text = 0.ToString(LOA_Str_dj_xsd)
        txtyszk.Text = 0.ToString(LOA_Str_dj_xsd)

    End Sub

    Private Sub Uc_kh1_TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Uc_kh1.TabIndexChanged
        Dim ss As New Class_Kh

        '总应收，总已收，总已付(部分)
        Dim zzsje As Decimal
        Dim zysje As Decimal
        Dim zyfje As Decimal
        Dim zqlje As Decimal
        Dim zyszk As Decimal

        ss.Get_kh_Je(Uc_kh1.GetBh, zzsje, zysje, zyfje, zqlje, zyszk)

        txtzje.Text = zzsje.ToString(LOA_Str_dj_xsd)
        ' The received box shows received and paid together, so 300 received and 50 paid displays
        ' as 350.
        txtysje.Text = (zysje + zyfje).ToString(LOA_Str_dj_xsd)
        txtqlje.Text = zqlje.ToString(LOA_Str_dj_xsd)
        txtyszk.Text = zyszk.ToString(LOA_Str_dj_xsd)

    End Sub
    Private Function Check_Save() As Boolean
        '保存前检查工作         
        If Uc_kh1.Check_kh_Exist = False Then
            Call MsgBox("您还没有选择客户，不能保存！")
            Uc_kh1.cmbkh.Focus()
            Check_Save = False
            Exit Function
        End If

        If cmbjsfs.Text = "" Then
            Call MsgBox("您还没有选择结算方式，不能保存！")
            cmbjsfs.Focus()
            Check_Save = False
            Exit Function
        End If

        If txtje.Text = "" Then
            Call MsgBox("您还没有录入金额，不能保存！")
            txtje.Focus()
            Check_Save = False
            Exit Function
        End If
        ' Converting non-numeric text such as "abc" to Decimal throws and lands in the Catch.
        ' Valid input such as "12.5" is rewritten in the display format before saving.
        Try
            Dim decje As Decimal = txtje.Text
            If decje = 0 Then
                Call MsgBox("您还没有录入金额，不能保存！")
                txtje.Focus()
                Check_Save = False
                Exit Function
            End If

            txtje.Text = decje.ToString(LOA_Str_dj_xsd)

        Catch ex As Exception
            Call MsgBox("录入金额有误，不能保存！")
            txtje.Focus()
            Check_Save = False
            Exit Function
        End Try

        Check_Save = True
    End Function

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Try
            ' The button stays disabled while the save runs, so a second click cannot start a
            ' second save. Finally re-enables it even when save_dj throws.
            If BtnSave.Enabled = False Then
                Exit Sub
            End If
            BtnSave.Enabled = False
            Call save_dj()
        Catch ex As Exception
            Call MsgBox("单据保存操作失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            BtnSave.Enabled = True
        End Try
    End Sub
    Private Function save_dj() As Boolean
        '保存单据
        '先检查是否可以保存
        '利用Skd_Add 函数 保存
        If Check_Save() = False Then
            save_dj = False
            Exit Function
        End If

        ' The period-closing and date checks run before the transaction opens, so a refusal needs
        ' no rollback.
        If END_QCJZ(False) = False Then
            save_dj = False
            Exit Function
        End If

        If Check_JZ_Date(DTPrq.Value) = False Then
            save_dj = False
            Exit Function
        End If
        Cursor = Cursors.WaitCursor
        ' Every step from here to Commit shares one transaction on CNmain, and each failure path
        ' must end in Rollback.
        CNmain.BeginTransaction()
        Dim curr_val As Decimal
        Try
            curr_val = txtje.Text
            If curr_val <> 0 Then
                Dim Skd_ZB_Cur As New _DJStruct_Skd_ZB
                Skd_ZB_Cur.djbh = ""
                Skd_ZB_Cur.Bz = cmbdjbz.Text
                ' The type Yskd marks the receipt as an advance receipt, and Load_Dj filters on
                ' the same type.
                Skd_ZB_Cur.DjType = YwDj_Type.Yskd
                Skd_ZB_Cur.DjType_djbh = ""
                Skd_ZB_Cur.DwType = YwDj_DwType.Kh
                Skd_ZB_Cur.DwType_Dwbh = Uc_kh1.GetBh

                Skd_ZB_Cur.Skje = curr_val

                Skd_ZB_Cur.Dec_YSkje = 0D
                Skd_ZB_Cur.StoreName = OC_Curr_StoreName
                Skd_ZB_Cur.Jsr = OC_Curr_Gh
                Skd_ZB_Cur.Jsfs = cmbjsfs.Text
                Skd_ZB_Cur.Qlje = 0D
                Skd_ZB_Cur.DjJe = 0D
                Skd_ZB_Cur.Rq = DTPrq.Value
                Skd_ZB_Cur.Jqbh = OC_Curr_jqbh

                ' A single detail line carries the whole amount. Because there is no source
                ' document, its total and prior debt are zero.
                Dim Skd_mx_tmp As _DJStruct_Skd_mx
                Skd_mx_tmp.djbh = ""
                Skd_mx_tmp.Xh = 1
                Skd_mx_tmp.Rq = Skd_ZB_Cur.Rq
                Skd_mx_tmp.Skqx = ""
                Skd_mx_tmp.Zje = 0D
                Skd_mx_tmp.Sou_Qkje = 0D
                Skd_mx_tmp.Bcskje = Skd_ZB_Cur.Skje
                Skd_mx_tmp.BcQlje = 0D
                ' With nothing owed, the new debt goes negative by the amount: entering 500 gives
                ' 0 - 500 - 0 = -500.
                Skd_mx_tmp.New_Qkje = Skd_mx_tmp.Zje - Skd_mx_tmp.Bcskje - Skd_mx_tmp.BcQlje

                Skd_mx_tmp.Ywlx = YwDj_Type.Yskd
                Skd_mx_tmp.Ywlx_djbh = Skd_ZB_Cur.DjType_djbh

                Dim djbh As String = ""
                djbh = Skd_Add(Skd_ZB_Cur, New _DJStruct_Skd_mx() {Skd_mx_tmp})
                ' An empty number from Skd_Add means the document was not stored.
                If djbh = "" Then
                    GoTo Save_dj_Rollback
                End If
                Txtdjbh.Text = djbh

            End If

            ' The customer's received balance rises by the same amount in the same transaction, so
            ' the document and the balance change together or not at all.
            Dim Kh_Cls As New Class_Kh

            '处理已收款金额
            If Kh_Cls.Kh_Je_Chg(Uc_kh1.GetBh, 0D, 0D, curr_val, 0D) = False Then
                GoTo Save_dj_Rollback
            End If


            '操作成功！提交
            CNmain.Commit()
            Call MsgBox("单据保存操作成功！")
            ' Clearing after the commit shows a fresh number and empties the amount for the next
            ' entry.
            Clear_val()
            Return True

        Catch ex As Exception
            CNmain.Rollback()
            Call MsgBox("单据保存操作失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Cursor = Cursors.Default
        End Try

' Reached by GoTo from inside Try when either database step reports failure. Leaving the Try has
' already run Finally, and the rollback here undoes any partial write.
Save_dj_Rollback:
        CNmain.Rollback()
        Cursor = Cursors.Default
        Return False
    End Function

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        '关闭
        Me.Close()
    End Sub

    Private Sub BtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHelp.Click

        Call Show_Help("批发销售")

    End Sub

    Private Sub BtnFind_dj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind_dj.Click
        '查找收款单的界面
        Dim frm As New frmsk_find
        If frm Is Nothing OrElse frm.IsDisposed = True Then
            Exit Sub
        End If
        frm.Show()

    End Sub
    Public Function Load_Dj(ByVal djbh As String) As Boolean
        '读取单据
        Dim cmdstr As String = ""

        Dim DBread As OleDb.OleDbDataReader = Nothing



        Try
            ' Single quotes in the number are doubled so the value stays inside the SQL string
            ' literal.
            cmdstr = "select * from 收款单  where [单据编号]='" & Replace(djbh, "'", "''") & "' and 单据类型='" & YwDj_Type.Yskd & "'"
            CNmain.RunSql(cmdstr, DBread)

            If DBread.HasRows = False Then
                Load_Dj = False
                Exit Function
            End If
            ' Only the first matching row is read.
            DBread.Read()

            Txtdjbh.Text = DBread("单据编号")
            txtStoreName.Text = DBread("门店名称")
            txtgh.Text = DBread("经手人")
            Uc_kh1.SetBh(DBread("单位类型_单位编号"))

            DTPrq.Value = DBread("日期")
            cmbjsfs.Text = DBread("结算方式")
            txtje.Text = OC_DbFiledVal_Ret_DecimalVal(DBread("收款金额")).ToString(LOA_Str_dj_xsd)

            cmbdjbz.Text = DBread("单据备注")

            Lock_ALL()
            ' The balance boxes are blanked because they hold the customer's current totals, not
            ' values from the stored document.
            txtzje.Text = ""
            txtqlje.Text = ""
            txtysje.Text = ""
            txtyszk.Text = ""
            Return True

        Catch ex As Exception

            Call MsgBox("读取单据失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False

        Finally
            ' Closing the reader in Finally releases it on success, on the empty-result exit and
            ' on error.
            If IsNothing(DBread) = False Then
                DBread.Close()
            End If

        End Try
    End Function
    ''' <summary>
    ''' Turns the form into a read-only view by disabling the inputs and hiding the save, search and
    ''' help buttons. Hiding the search button also stops the F5 shortcut.
    ''' </summary>
    Private Sub Lock_ALL()
        Uc_kh1.LockAll()
        DTPrq.Enabled = False
        cmbjsfs.Enabled = False

        txtje.Enabled = False
        cmbdjbz.Enabled = False

        BtnSave.Visible = False
        BtnFind_dj.Visible = False
        BtnHelp.Visible = False
    End Sub


End Class
