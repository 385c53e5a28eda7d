' Records a cash-out (Cj) or cash-in (Rj) entry at the till. The constructor gets the entry type,
' fills the settlement-method list, optionally checks the operator's permission, and sets the
' caption and amount label. On confirm, the amount is validated and rounded, then made negative
' for Cj, and booked through Crjjr_Add. After that the entry is logged, the cash drawer may open,
' and a slip may print through Prn_Dj. DialogResult tells the caller whether the entry was booked.
' With Option Compare Text, string comparisons such as the type checks ignore case.
Option Compare Text
Imports WindowsApplication1.Mdl_全局变量
Public Class frmqt_crj
    ''' <summary>
    ''' Set once in the constructor; it picks the caption, the sign of the amount, the help topic
    ''' and the print template.
    ''' </summary>
    Dim Cur_YwType As String
    ''' <summary>
    ''' Passing False for Check_Qx_Flag skips the permission check. Any type other than Cj or Rj
    ''' skips the check and keeps the designer caption and label.
    ''' </summary>
    Public Sub New(ByRef yw As String, Optional ByVal Check_Qx_Flag As Boolean = True)

        ' 此调用是设计器所必需的。
        InitializeComponent()
        MyProg.Mdl_公共子程序.SetIcon(Me)

        Cur_YwType = yw
        Fill_JSFS(cmbjsfs, Cur_YwType, False) '--- 结算方式下拉
        Select Case Cur_YwType
            Case YwDj_Type.Cj
                If Check_Qx_Flag = True Then
                    If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("零售_出金", True, "") = False Then
                        ' On a failed check the form is closed and the constructor returns before
                        ' the caption is set.
                        Me.Close()
                        Exit Sub
                    End If
                End If

                Me.Text = "出金"
                lbje.Text = "领出的金额:"
            Case YwDj_Type.Rj
                If Check_Qx_Flag = True Then
                    If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("零售_入金", True, "") = False Then
                        Me.Close()
                        Exit Sub
                    End If
                End If
                Me.Text = "入金"
                lbje.Text = "存放的金额:"
        End Select
    End Sub

    Private Sub frmqt_cj_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The remarks list is filled and the amount cleared each time the form loads.
        Fill_Ywdjbz(cmbdjbz)
        txtje.Text = ""
    End Sub

    Private Sub me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                Call Btnhelp_Click(Me, Nothing)
            Case Keys.F2
                ' F2 is ignored while OK is disabled, for example during a booking already in
                ' progress.
                If btnok.Enabled Then Call btnok_Click(Me, Nothing)
            Case Keys.F5
                Call btncancel_Click(Me, Nothing)
        End Select
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnok_Click(sender As System.Object, e As System.EventArgs) Handles btnok.Click
        Dim Wdec_Money As Decimal
        Dim Wdec_je As Decimal
        If cmbjsfs.Text = "" Then
            MessageBox.Show("请先选择结算方式！")
            Exit Sub
        End If
        txtje.Text = txtje.Text.Trim
        ' Zero, negative and non-numeric input are rejected, e.g. "0", "-5" or "abc".
        If Not IsNumeric(txtje.Text) OrElse CDbl(txtje.Text) <= 0 Then
            MessageBox.Show("请录入正确的金额！")
            Exit Sub
        End If
        Try
            ' Disabled so a second F2 or click cannot book the same entry twice; it is re-enabled
            ' when the entry is not completed.
            btnok.Enabled = False
            ' Either check returning False ends the booking; Finally then re-enables OK, because
            ' DialogResult is not OK.
            If MyProg.Mdl_公共子程序.END_QCJZ(False) = False Then Exit Sub
            If MyProg.Mdl_公共子程序.Check_JZ_Date(Now) = False Then Exit Sub

            Wdec_je = CDec(txtje.Text)
            ' Rounds by formatting with the configured pattern and parsing back. With a "0.00"
            ' pattern, 12.346 becomes 12.35.
            Wdec_Money = CDec(Wdec_je.ToString(LOA_Str_dj_xsd))
            Select Case Cur_YwType
                Case YwDj_Type.Cj
                    ' A cash-out is stored negative: 50 entered becomes -50, while a cash-in stays
                    ' +50.
                    Wdec_Money = Wdec_Money * (-1)
            End Select


            ' If the booking fails, nothing is logged, the drawer stays shut and no slip prints.
            If MyDJ.Mdl_金额_收款单_付款单.Crjjr_Add(New MyDJ.Mdl_金额_收款单_付款单._DJStruct_Crjjr With {.DjType = Cur_YwType, _
                                                                             .DjType_djbh = "", _
                                                                             .gh = OC_Curr_Gh, _
                                                                             .Hykh = "", _
                                                                             .je = Wdec_Money, _
                                                                             .StoreName = OC_Curr_StoreName, _
                                                                             .Jsfs = cmbjsfs.Text, _
                                                                             .Rq = Now, _
                                                                             .Ywy = "", _
                                                                             .Bz = cmbdjbz.Text, _
                                                                             .Jqbh = OC_Curr_jqbh}) = False Then Exit Sub

            ' The log text is the type, a colon and the signed amount with two decimals, e.g.
            ' "…:-50.00" for a cash-out of 50.
            MyProg.Mdl_公共子程序.Sysrec_Add(Now, OC_Curr_Gh, Cur_YwType & ":" & Wdec_Money.ToString("0.00"))
            Application.DoEvents()

            ' The drawer opens only when this setting is exactly 1.
            If LOC_Int_useqx = 1 Then
                MyDevice.Mdl_硬件接口.OPEN_CASH("", "")
            End If
            Application.DoEvents()

            If LOC_Int_prn_lsdj <> 0 Then
                ' The slip reads txtje again, so it shows the unsigned amount as typed, not
                ' Wdec_Money.
                Prn_Dj(Cur_YwType)
            End If
            ' OK is set only after every step succeeds; the Finally block relies on this.
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            btnok.Enabled = True
            MessageBox.Show(ex.Message)
        Finally
            If Me.DialogResult <> DialogResult.OK Then btnok.Enabled = True
        End Try
    End Sub

    Private Sub Btnhelp_Click(sender As System.Object, e As System.EventArgs) Handles Btnhelp.Click
        MyProg.Mdl_公共子程序.Show_Help(Cur_YwType)
    End Sub


    Private Sub focusmove_KeyDown(sender As Object, e As KeyEventArgs) Handles txtje.KeyDown, _
                                                                            cmbjsfs.KeyDown, _
                                                                            cmbdjbz.KeyDown
        ' Enter moves to the next tab stop, wrapping around after the last control.
        If e.KeyCode = Keys.Enter Then Me.SelectNextControl(sender, True, True, True, True)
    End Sub

    ''' <summary>
    ''' Builds a DataSet with a company table and a one-row summary table, then registers it with
    ''' FastReport. In edit mode it opens the designer on _FrxFilename; otherwise it loads the
    ''' template chosen by Cur_YwType and prints without a dialog.
    ''' </summary>
    Public Sub Prn_Dj(ByVal Djtype As String, _
                      Optional ByVal _PrinterName As String = "", _
                      Optional ByVal _Edit_Flag As Boolean = False, _
                      Optional ByVal _FrxFilename As String = "")
        Dim Wdt_Gs As New DataTable
        Dim Wdt_Hzinfo As New DataTable
        Dim Wds_prn As New DataSet
        Dim Wrpt As FastReport.Report
        Dim Wdec_je As Decimal
        Wdt_Gs.TableName = "公司信息"
        Wds_prn.Tables.Add(Wdt_Gs)

        Wdt_Hzinfo.TableName = "单据汇总"
        Wds_prn.Tables.Add(Wdt_Hzinfo)

        '公司信息
        Fastreport_Prn.Mdl_prn.Prn_Fill_Gsxx(Wdt_Gs)

        '单据头
        Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(Wdt_Hzinfo, "制单日期", Now.ToString(OC_format_DateTime))
        Wdec_je = 0
        ' Text that is not numeric prints as 0.
        If IsNumeric(txtje.Text) = True Then
            Wdec_je = CDec(txtje.Text)
        End If

        Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(Wdt_Hzinfo, "金额", Wdec_je.ToString(LOA_Str_dj_xsd))
        Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(Wdt_Hzinfo, "单据备注", cmbdjbz.Text)
        Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(Wdt_Hzinfo, "制单工号", OC_Curr_Gh)
        Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(Wdt_Hzinfo, "门店名称", OC_Curr_StoreName)
        Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(Wdt_Hzinfo, "机器编号", OC_Curr_jqbh)


        Wrpt = New FastReport.Report
        Wrpt.RegisterData(Wds_prn)
        Wrpt.PrintSettings.ShowDialog = False
        If _Edit_Flag = True Then
            Wrpt.Load(_FrxFilename)
            Wrpt.Design()
        Else
            ' Uses the Cj template for a cash-out and the Rj template for anything else, both
            ' relative to the startup folder.
            Wrpt.Load(Application.StartupPath & "\" & IIf(Cur_YwType = YwDj_Type.Cj, LOC_Str_PrnFile_cj, LOC_Str_PrnFile_rj))
            If LOC_Str_prn_lsd_printername <> "" Then
                ' The configured printer name is refreshed and then checked again, since the
                ' update may leave it empty. In that case the default printer is used.
                Call MyProg.Mdl_公共子程序.Check_And_Update_Lsd_PrinterName()
                If LOC_Str_prn_lsd_printername <> "" Then Wrpt.PrintSettings.Printer = LOC_Str_prn_lsd_printername
            End If
            Wrpt.PrintSettings.ShowDialog = False
            Wrpt.Print()
        End If


    End Sub


End Class
