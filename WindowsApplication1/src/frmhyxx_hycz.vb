' Runs a member top-up screen. The cashier enters or picks a card, and the member's balance and
' unpaid retail debt are read from the database. A paid amount and a gift amount are then posted
' as a recharge bill, which can be printed. Leaving the card box loads the member. The save button
' validates the inputs, fills the shared HY record, can collect a mobile payment first, and posts
' inside a transaction. A successful save locks the inputs and enables printing until New resets
' the form. Option Compare Text makes string comparisons here, such as the payment-method cases,
' case-insensitive.
Option Compare Text
#Region "引用"
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.Fastreport_Prn.Mdl_prn
Imports System.Data.OleDb
Imports WindowsApplication1.Mdl_全局变量
Imports WindowsApplication1.MyDJBH
Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工
#End Region
Public Class frmhyxx_hycz
    ''' <summary>
    ''' Shared between the save handler, which fills its HYCZD recharge record before posting, and
    ''' the card lookup button.
    ''' </summary>
    Dim HY As New Class_hy

#Region "构造函数"
    Sub New(Optional ByVal Check_Qx_Flag As Boolean = True)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' Initialize 之后添加任何初始化。
        Call SetIcon(Me)

        ' When the permission check fails, the form closes from inside the constructor; callers
        ' passing False skip the check entirely.
        If Check_Qx_Flag Then
            '只有在非营业员权限下，才检查员工权限
            If OC_Check_Ygqx("会员充值", True, "") = False Then
                Me.Close()
            End If
        End If


    End Sub
#End Region
    Private Sub frmhyxx_hycz_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        clear_val()
    End Sub
#Region "button事件"
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnew.Click
        txthykh.Text = ""
        clear_val()
        If txthykh.Enabled Then
            txthykh.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Clears every display and input field, draws a fresh bill number, refills the handler, remark
    ''' and settlement lists, and unlocks the inputs. Printing stays disabled until a save succeeds.
    ''' Cash is preselected only when the settlement list contains it.
    ''' </summary>
    Private Sub clear_val()
        TxTxm.Text = ""
        txtsj.Text = ""
        txtknye.Text = ""
        txtJE_LsWfQk.Text = ""
        txtJE_SjYe.Text = ""
        txtbz.Text = ""
        txtczje.Text = ""
        txtzsje.Text = ""
        DTPrq.Value = Now
        Txtdjbh.Text = Mdl_单据编号.GetORSet_New_Djbh(YwDj_Type.Hycz, False, True)
        Call Fill_Yggh(cmbjsr)
        Call Fill_Ywdjbz(cmbdjbz)
        btnok.Enabled = True
        btnprn.Enabled = False
        BtnSelect_hykh.Enabled = True
        txthykh.Enabled = True
        txtczje.Enabled = True
        txtzsje.Enabled = True
        DTPrq.Enabled = True
        cmbdjbz.Enabled = True
        cmbjsr.Enabled = True
        cmbjsfs.Enabled = True
        Call Fill_JSFS(cmbjsfs, YwDj_Type.Hycz, False)
        If Check_CMB_samp_strval(cmbjsfs, "现金") Then
            cmbjsfs.Text = "现金"
        End If
    End Sub
    ''' <summary>
    ''' Clears the form first, then loads the member for the typed card. Returns False on an empty
    ''' card, an unknown card or any read error. The save button stays disabled on those paths, so
    ''' no recharge can be posted until a lookup succeeds.
    ''' </summary>
    Private Function Get_Hyxx() As Boolean
        Dim dr As OleDbDataReader = Nothing
        Try
            Call clear_val()
            btnok.Enabled = False
            If txthykh.Text = "" Then
                Return False
            End If
            ' Single quotes in the card number are doubled so the value can sit inside the SQL
            ' string literal.
            Call CNmain.RunSql("select 会员卡号,姓名,手机,备注, 卡内余额,零售未付欠款 from 会员信息 where 会员卡号='" & Replace(txthykh.Text, "'", "''") & "'", dr)
            If dr.HasRows = False Then
                MessageBox.Show("会员不存在，请检查！")
                txthykh.Focus()
                Return False
            End If
            dr.Read()
            txthykh.Text = dr("会员卡号").ToString
            TxTxm.Text = dr("姓名").ToString
            txtsj.Text = dr("手机").ToString
            txtbz.Text = dr("备注").ToString
            txtknye.Text = OC_DbFiledVal_Ret_DecimalVal(dr("卡内余额")).ToString(LOA_Str_dj_xsd)
            txtJE_LsWfQk.Text = OC_DbFiledVal_Ret_DecimalVal(dr("零售未付欠款")).ToString(LOA_Str_dj_xsd)
            ' Available balance is the card balance minus unpaid retail debt, e.g. 100.00 on the
            ' card with 30.00 owed shows 70.00. The printout builds the post-recharge balance from
            ' this figure.
            txtJE_SjYe.Text = (OC_DbFiledVal_Ret_DecimalVal(dr("卡内余额")) - OC_DbFiledVal_Ret_DecimalVal(dr("零售未付欠款"))).ToString(LOA_Str_dj_xsd)
            btnok.Enabled = True
            txtczje.Focus()
            Return True
        Catch ex As Exception
            MessageBox.Show("读取会员信息有误！" & vbCrLf & ex.Message)
            Return False
        Finally
            ' The reader is closed on every path, including the early returns.
            If IsNothing(dr) = False Then
                dr.Close()
            End If
        End Try
    End Function
#End Region
#Region "公共函数事件"

    ''' <summary>
    ''' Shared key-up handler: Proc_Cmb_Key decides the move. Only an "up" result from the card box
    ''' is acted on here, by refocusing that box.
    ''' </summary>
    Private Sub focusmove_up(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbjsfs.KeyUp, cmbjsr.KeyUp, cmbdjbz.KeyUp, DTPrq.KeyUp, txtczje.KeyUp, txtzsje.KeyUp, txthykh.KeyUp
        Dim fcus As String
        fcus = Proc_Cmb_Key(Me, sender, e)
        Select Case fcus
            Case "up"
                Select Case sender.Name.ToUpper
                    Case txthykh.Name.ToUpper
                        txthykh.Focus()
                End Select
        End Select
    End Sub


    ''' <summary>
    ''' Leaving the card box always reloads the member, which also redraws the bill number and
    ''' clears any typed amounts.
    ''' </summary>
    Private Sub txthykh_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txthykh.LostFocus
        Call Get_Hyxx()

    End Sub
#End Region
#Region "打印部分"
    ''' <summary>
    ''' Builds a one-row bill table plus company info and registers both with FastReport. With
    ''' _Edit_Flag, the given template opens in the designer with zero amounts. Otherwise the
    ''' recharge template next to the executable prints without a dialog.
    ''' </summary>
    Sub Prn_Dj(Optional ByVal _PrinterName As String = "" _
                         , Optional ByVal _Edit_Flag As Boolean = False _
                         , Optional ByVal _FrxFilename As String = "")
        Dim report1 As FastReport.Report
        Dim ds As New DataSet
        Dim dt_Gsxx As New DataTable : dt_Gsxx.TableName = "公司信息" : ds.Tables.Add(dt_Gsxx)
        Dim dt_dj As New DataTable : dt_dj.TableName = "单据汇总" : ds.Tables.Add(dt_dj)

        Prn_Fill_Gsxx(dt_Gsxx)

        Dt_Add_ColAndVal_Str(dt_dj, "单据编号", Txtdjbh.Text)
        Dt_Add_ColAndVal_Str(dt_dj, "会员卡号", txthykh.Text)
        Dt_Add_ColAndVal_Str(dt_dj, "姓名", TxTxm.Text)
        Dt_Add_ColAndVal_Str(dt_dj, "手机", txtsj.Text)
        Dt_Add_ColAndVal_Str(dt_dj, "制单日期", Now.ToString(OC_format_DateTime))
        If _Edit_Flag Then
            '草稿的，字段全填空的
            Dt_Add_ColAndVal_Str(dt_dj, "实收金额", 0.ToString(LOA_Str_dj_xsd))
            Dt_Add_ColAndVal_Str(dt_dj, "赠送金额", 0.ToString(LOA_Str_dj_xsd))
            Dt_Add_ColAndVal_Str(dt_dj, "充值金额", 0.ToString(LOA_Str_dj_xsd))
            Dt_Add_ColAndVal_Str(dt_dj, "充值后卡内余额", 0.ToString(LOA_Str_dj_xsd))
        Else
            '新单据
            Dt_Add_ColAndVal_Str(dt_dj, "实收金额", txtczje.Text)
            Dt_Add_ColAndVal_Str(dt_dj, "赠送金额", txtzsje.Text)
            ' CDec throws unless both amount boxes hold numbers; after a save, the click handler
            ' has already normalised them. E.g. paid 50.00 and gift 10.00 give a recharge of
            ' 60.00, and with 70.00 available the post-recharge balance prints as 130.00.
            Dt_Add_ColAndVal_Str(dt_dj, "充值金额", (CDec(txtczje.Text) + CDec(txtzsje.Text)).ToString(LOA_Str_dj_xsd))
            Dt_Add_ColAndVal_Str(dt_dj, "充值后卡内余额", (CDec(txtJE_SjYe.Text) + CDec(txtczje.Text) + CDec(txtzsje.Text)).ToString(LOA_Str_dj_xsd))
        End If
        Dt_Add_ColAndVal_Str(dt_dj, "结算方式", cmbjsfs.Text)
        Dt_Add_ColAndVal_Str(dt_dj, "经手人", cmbjsr.Text)
        Dt_Add_ColAndVal_Str(dt_dj, "制单工号", OC_Curr_Gh)
        Dt_Add_ColAndVal_Str(dt_dj, "门店名称", OC_Curr_StoreName)
        Dt_Add_ColAndVal_Str(dt_dj, "单据备注", cmbdjbz.Text)

        Dt_Add_ColAndVal_Str(dt_dj, "机器编号", OC_Curr_jqbh)
        report1 = New FastReport.Report
        report1.RegisterData(ds)

        report1.PrintSettings.ShowDialog = False

        If _Edit_Flag Then
            report1.Load(_FrxFilename)
            report1.Design()
        Else
            report1.Load(Application.StartupPath & "\" & LOC_Str_PrnFile_hycz)
            ' The printer name is checked again after the update call, so if it ends up blank the
            ' template's default printer is used.
            If LOC_Str_prn_lsd_printername <> "" Then
                Check_And_Update_Lsd_PrinterName()
                If LOC_Str_prn_lsd_printername <> "" Then
                    report1.PrintSettings.Printer = LOC_Str_prn_lsd_printername
                End If
            End If
            report1.PrintSettings.ShowDialog = False
            report1.Print()
        End If

    End Sub

#End Region
    ''' <summary>
    ''' Validates the date, amounts and card, fills the recharge record, collects a mobile payment
    ''' if one is chosen, then posts everything in a transaction.
    ''' </summary>
    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        Dim errmessage As String
        Try
            If btnok.Enabled = False Then
                Exit Sub
            End If

            ' Disabling the button first makes repeat clicks do nothing while validation runs. The
            ' Finally below re-enables it whether validation passes or exits early.
            btnok.Enabled = False
            If Check_JZ_Date(DTPrq.Value) = False Then
                Exit Sub
            End If
            If IsNumeric(txtczje.Text) = False Then
                MessageBox.Show("充值金额不是合法数值，请检查！")
                Exit Sub
            End If
            ' An empty gift amount counts as zero, while an empty recharge amount fails IsNumeric.
            If txtzsje.Text = "" Then
                txtzsje.Text = "0.00"
            End If
            If IsNumeric(txtzsje.Text) = False Then
                MessageBox.Show("赠送金额不是合法数值，请检查！")
                Exit Sub
            End If
            If txthykh.Text = "" Then
                MessageBox.Show("请先录入会员卡号！")
                Exit Sub
            End If
            ' Both amounts are rewritten in the bill decimal format before being copied into the
            ' record.
            txtczje.Text = CDec(txtczje.Text).ToString(LOA_Str_dj_xsd)
            txtzsje.Text = CDec(txtzsje.Text).ToString(LOA_Str_dj_xsd)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        Finally
            btnok.Enabled = True
        End Try

        ' The bill number is sent empty; the number displayed afterwards comes from the Hy_CZ
        ' return value.
        HY.HYCZD.djbh = ""
        HY.HYCZD.rq = DTPrq.Value
        HY.HYCZD.hykh = txthykh.Text
        HY.HYCZD.Czje = CDec(txtczje.Text)
        HY.HYCZD.Zsje = CDec(txtzsje.Text)
        HY.HYCZD.ye = 0
        HY.HYCZD.jsr = cmbjsr.Text
        HY.HYCZD.zdr = OC_Curr_Gh
        HY.HYCZD.bz = cmbdjbz.Text
        HY.HYCZD.StoreName = OC_Curr_StoreName
        HY.HYCZD.Jqbh = OC_Curr_jqbh
        HY.HYCZD.Jsfs = cmbjsfs.Text

        ' For WeChat or Alipay, a positive amount is charged first through Pay. An empty result
        ' aborts before any database work; otherwise the returned string replaces the settlement
        ' method in the record.
        Select Case HY.HYCZD.Jsfs
            Case "微信", "支付宝"
                If HY.HYCZD.Czje <= 0 Then
                    MessageBox.Show("微信 \ 支付宝的结算不可以使用负金额!")
                    Exit Sub
                End If
                Dim _CheckNum As String
                _CheckNum = Pay(HY.HYCZD.Czje)
                If _CheckNum = "" Then Exit Sub
                HY.HYCZD.Jsfs = _CheckNum
        End Select

        CNmain.BeginTransaction()
        errmessage = HY.Hy_CZ(HY.HYCZD, True, True)
        ' A non-empty return from Hy_CZ counts as success: the transaction is committed, the
        ' returned text becomes the displayed bill number, inputs are locked and printing is
        ' enabled. An empty return rolls back.
        If errmessage <> "" Then
            CNmain.Commit()
            Txtdjbh.Text = errmessage
            BtnSelect_hykh.Enabled = False
            txthykh.Enabled = False
            txtczje.Enabled = False
            txtzsje.Enabled = False
            DTPrq.Enabled = False
            cmbdjbz.Enabled = False
            cmbjsr.Enabled = False
            cmbjsfs.Enabled = False
            btnok.Enabled = False
            btnprn.Enabled = True

            If MsgBox("保存操作完成,您现在要打印当前单据吗？", vbYesNo) = MsgBoxResult.Yes Then
                Prn_Dj()
            End If
        Else
            CNmain.Rollback()
            ' A mobile payment taken above is not undone by the rollback, so the cashier is told.
            If HY.HYCZD.Jsfs = "微信" Or HY.HYCZD.Jsfs = "支付宝" Then MessageBox.Show(HY.HYCZD.Jsfs & "已收款 " & HY.HYCZD.Czje.ToString(LOA_Str_dj_xsd) & " 元，但充值没有保存，请核对处理！")
        End If

    End Sub
    Private Sub btnprn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprn.Click
        Call Prn_Dj()
    End Sub


    Private Sub BtnSelect_hykh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_hykh.Click
        ' The lookup starts from whatever is typed. Refocusing the card box means its later
        ' LostFocus reloads the chosen member.
        txthykh.Text = HY.Get_Simp_Hykh(txthykh.Text, "综合查询")
        txthykh.Focus()
    End Sub
End Class
