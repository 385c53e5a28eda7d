' Settings form for the cash drawer, customer display and receipt printing. Load fills each combo
' box with fixed choices, then replaces the selections with the module-level LOC_ values and
' builds the printer list. Save copies every control back into its LOC_ variable and passes it as
' text under a fixed key to write_gsxx_simp_para. The test buttons use the controls' current,
' unsaved values or LOC_Str_PrnFile_ls.
Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyDevice.Mdl_硬件接口
Public Class frmset_wjsb
    Private Sub frmset_wjsb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbqx_port.Items.Clear()
        cmbqx_port.Items.Add("接小票打印机上")
        cmbqx_port.Items.Add("USB")
        cmbqx_port.Items.Add("LPT1")
        cmbqx_port.Items.Add("LPT2")
        cmbqx_port.Items.Add("LPT3")
        cmbqx_port.Items.Add("LPT4")
        cmbqx_port.Items.Add("Com1")
        cmbqx_port.Items.Add("Com2")
        cmbqx_port.Items.Add("Com3")
        cmbqx_port.Items.Add("Com4")
        cmbqx_port.Items.Add("Com5")
        cmbqx_port.Items.Add("Com6")
        cmbqx_port.Text = "接小票打印机上"

        cmbqx_open_command.Items.Clear()
        cmbqx_open_command.Items.Add("指令0_根据端口自动检测")
        cmbqx_open_command.Items.Add("指令1_适用接POS小票打印机")
        cmbqx_open_command.Items.Add("指令2_适用接POS小票打印机")
        cmbqx_open_command.Items.Add("指令3_接钱箱驱动卡")
        cmbqx_open_command.Items.Add("指令4_串口钱箱")
        cmbqx_open_command.Items.Add("指令5_钱箱接USB端口打印机")
        cmbqx_open_command.Text = "指令0_根据端口自动检测"

        cmbkx_port.Items.Clear()
        cmbkx_port.Items.Add("Com1")
        cmbkx_port.Items.Add("Com2")
        cmbkx_port.Items.Add("Com3")
        cmbkx_port.Items.Add("Com4")
        cmbkx_port.Items.Add("Com5")
        cmbkx_port.Items.Add("Com6")

        cmbkx_type.Items.Clear()
        cmbkx_type.Items.Add("单行11位")
        cmbkx_type.Items.Add("单行20位[中文]")
        cmbkx_type.Items.Add("单行8位")
        cmbkx_type.Text = "单行11位"

        cmbkx_disp_mode.Items.Clear()
        cmbkx_disp_mode.Items.Add("零售时显示每个商品的单价")
        cmbkx_disp_mode.Items.Add("零售时显示商品的累计金额")
        cmbkx_disp_mode.Text = "零售时显示每个商品的单价"

        ' A nonzero stored flag means enabled. The panel is also set directly because
        ' CheckedChanged does not fire when Checked keeps its value.
        chkqx.Checked = (LOC_Int_useqx <> 0)
        panqx.Enabled = chkqx.Checked
        cmbqx_port.Text = LOC_Str_kxdk
        cmbqx_open_command.Text = LOC_Str_kxzl
        chkkx.Checked = (LOC_Int_pd_use <> 0)
        pankx.Enabled = chkkx.Checked
        cmbkx_port.Text = LOC_Str_pd_port
        cmbkx_type.Text = LOC_Str_pd_type
        cmbkx_disp_mode.Text = LOC_Str_pd_dispmode


        chkprn.Checked = (LOC_Int_prn_lsdj <> 0)
        panprn.Enabled = chkprn.Checked
        ' If the stored count lies outside the control's Minimum to Maximum range, setting Value
        ' throws and Load stops here.
        NUDprn_Copies.Value = LOC_Int_prn_lsd_copyies_Num

        ' Runs last so the printer combo reflects any name correction made during loading.
        Load_PrinterList()
    End Sub
    Private Sub Load_PrinterList()
        '若没有安装打印机驱动，则退出
        If Printing.PrinterSettings.InstalledPrinters.Count <= 0 Then
            ' With no printers installed, the stored name is blanked and written out, so the
            ' settings never keep a name that cannot be used.
            LOC_Str_prn_lsd_printername = ""
            write_gsxx_simp_para("零售单打印机名称", LOC_Str_prn_lsd_printername.ToString)
            CmbPrinter.Items.Clear()
            ' This placeholder text is the marker Save checks for.
            CmbPrinter.Items.Add("没找到打印机")
            CmbPrinter.Text = "没找到打印机"
            Exit Sub
        End If

        '检查打印机缺省名称是否合法，若非法会修正
        Check_And_Update_Lsd_PrinterName()

        Dim prnarr() As String = Get_PrinterList()
        CmbPrinter.Items.Clear()
        Dim c_counter As Integer
        ' For an empty array GetUpperBound(0) is -1, so the loop adds nothing.
        For c_counter = 0 To prnarr.GetUpperBound(0)
            CmbPrinter.Items.Add(prnarr(c_counter))
        Next
        CmbPrinter.Text = LOC_Str_prn_lsd_printername

    End Sub
    Private Sub Btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnok.Click
        ' The message appears only on success. Failure paths in Save show their own message.
        If Save() Then
            MessageBox.Show("保存完成！")
        End If
    End Sub
    Private Function Save() As Boolean
        Try
            ' Printing cannot be turned on without a printer. Unticking the box also disables
            ' panprn through chkprn_CheckedChanged, and the early return writes nothing.
            If chkprn.Checked Then
                If CmbPrinter.Text = "没找到打印机" Then
                    MessageBox.Show("您还没有安装打印机驱动，请先安装后，再选择打印！")
                    chkprn.Checked = False
                    Return False
                End If
            End If
            ' IIf returns Object, and the result is narrowed to 1 or 0 in the integer variable.
            LOC_Int_prn_lsdj = IIf(chkprn.Checked, 1, 0)
            write_gsxx_simp_para("打印零售单据", LOC_Int_prn_lsdj.ToString)
            '保存零售单打印机名称
            If CmbPrinter.Text = "没找到打印机" Then
                LOC_Str_prn_lsd_printername = ""
            Else
                LOC_Str_prn_lsd_printername = CmbPrinter.Text
            End If
            write_gsxx_simp_para("零售单打印机名称", LOC_Str_prn_lsd_printername.ToString)
            LOC_Int_prn_lsd_copyies_Num = NUDprn_Copies.Value
            write_gsxx_simp_para("零售单打印份数", LOC_Int_prn_lsd_copyies_Num.ToString)
            ' Each setting updates its LOC_ variable before it is written. If a write throws, the
            ' earlier keys are already written and the later variables keep their old values.
            LOC_Int_useqx = IIf(chkqx.Checked, 1, 0)
            write_gsxx_simp_para("钱箱", LOC_Int_useqx.ToString)
            LOC_Str_kxzl = cmbqx_open_command.Text
            write_gsxx_simp_para("开箱指令", LOC_Str_kxzl.ToString)
            LOC_Str_kxdk = cmbqx_port.Text
            write_gsxx_simp_para("开箱端口", LOC_Str_kxdk.ToString)
            LOC_Int_pd_use = IIf(chkkx.Checked, 1, 0)
            write_gsxx_simp_para("使用客显", LOC_Int_pd_use.ToString)
            LOC_Str_pd_type = cmbkx_type.Text
            write_gsxx_simp_para("客显类型", LOC_Str_pd_type.ToString)
            LOC_Str_pd_port = cmbkx_port.Text
            write_gsxx_simp_para("客显端口", LOC_Str_pd_port.ToString)
            LOC_Str_pd_dispmode = cmbkx_disp_mode.Text
            write_gsxx_simp_para("客显显示方式", LOC_Str_pd_dispmode.ToString)

            Return True
        Catch ex As Exception
            MessageBox.Show("保存失败：" & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Each checkbox enables or disables only its own panel of options.
    ''' </summary>
    Private Sub chkqx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkqx.CheckedChanged
        panqx.Enabled = chkqx.Checked
    End Sub

    Private Sub chkkx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkkx.CheckedChanged
        pankx.Enabled = chkkx.Checked
    End Sub

    Private Sub chkprn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkprn.CheckedChanged
        panprn.Enabled = chkprn.Checked
    End Sub

    Private Sub btntest_Open_Cash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btntest_Open_Cash.Click
        ' Uses the combo text as shown, so a drawer can be tested before saving.
        OPEN_CASH(cmbqx_port.Text, cmbqx_open_command.Text)
    End Sub

    Private Sub btnprn_page_free_prnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprn_page_free_prnset.Click
        ' A frmset_prn instance is created only to call Prn_Set_LS on the receipt file. The third
        ' argument is False here and True in the test-print button.
        Dim tempfrmset_xp As New WindowsApplication1.frmset_prn
        tempfrmset_xp.Prn_Set_LS(LOC_Str_PrnFile_ls, False, False)
        tempfrmset_xp.Close()
    End Sub

    Private Sub btntest_Prn_Ls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btntest_Prn_Ls.Click

        Dim tempfrmset_xp As New WindowsApplication1.frmset_prn
        tempfrmset_xp.Prn_Set_LS(LOC_Str_PrnFile_ls, False, True)
        tempfrmset_xp.Close()
    End Sub

    Private Sub btntest_disp_kx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btntest_disp_kx.Click
        ' Sends fixed sample values, 8.8 and 18.8 with 0 last, then closes the display right away.
        Pd_Disp("商品", "测试", 8.8D, 18.8D, 0D)
        Pd_close()
    End Sub

    ''' <summary>
    ''' SetIcon runs after InitializeComponent so the form's components already exist.
    ''' </summary>
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
    End Sub
End Class
