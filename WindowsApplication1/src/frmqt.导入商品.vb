Option Compare Text
Imports WindowsApplication1.MyInData.Mdl_导入数据

Partial Public Class frmqt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 显示/隐藏功能键的按钮(Alt + R)，放在功能键区的下边
    ''' </summary>
    Friend WithEvents btndisp_hide_btn As New System.Windows.Forms.Button

    Private Sub frmqt_btndisp_hide_btn_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Leaves when Panel6 already holds the button, so a repeated Load neither adds it twice
        ' nor attaches a second Click handler.
        If Panel6.Controls.Contains(btndisp_hide_btn) Then Exit Sub
        btndisp_hide_btn.Name = "btndisp_hide_btn"
        btndisp_hide_btn.Dock = DockStyle.Bottom
        btndisp_hide_btn.Height = 22
        btndisp_hide_btn.TabStop = False
        btndisp_hide_btn.FlatStyle = FlatStyle.Flat
        ' The caption uses the same LOC_Int_qt_disp_btn = 1 test that LS_BtnAndMenu_Load uses to
        ' show the function-key panel, so the caption matches the panel's starting state.
        btndisp_hide_btn.Text = IIf(LOC_Int_qt_disp_btn = 1, "隐藏功能键 >> Alt + R", "<< 显示功能键 Alt + R")
        Panel6.Controls.Add(btndisp_hide_btn)
        AddHandler btndisp_hide_btn.Click, AddressOf btndisp_hide_btn_Click
    End Sub

    ''' <summary>
    ''' 关闭计算机(退出零售时选择"关机")
    ''' </summary>
    Private Sub Computer_Close()
        Try
            ' Windows NT-family systems get shutdown.exe with a zero delay; any other platform
            ' gets the Unix-style command.
            If Environment.OSVersion.Platform = PlatformID.Win32NT Then
                Process.Start("shutdown.exe", "-s -t 0")
            Else
                Process.Start("shutdown", "-h now")
            End If
        Catch ex As Exception
            ' If the command cannot be started, only a message is shown and the till keeps
            ' running.
            MessageBox.Show("关机失败！" & vbCrLf & ex.Message, "提示")
        End Try
    End Sub

#Region "从txt、Excel文件导入商品"
    Private Sub 从txt文件导入ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 从txt文件导入ToolStripMenuItem.Click
        ' A failed condition check stops the import before any file is read; focus returns to
        ' txtbhtm whether or not rows were added.
        If Check_Input_conditon() = False Then Exit Sub
        If InData_From_Txtfile(YwDj_Type.Lsd, "") Then InData_To_Dgv()
        txtbhtm.Focus()
    End Sub

    Private Sub 从Excel文件导入ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 从Excel文件导入ToolStripMenuItem.Click
        If Check_Input_conditon() = False Then Exit Sub
        If InData_From_Xlsfile(YwDj_Type.Lsd, "") Then InData_To_Dgv()
        txtbhtm.Focus()
    End Sub

    ''' <summary>
    ''' 把导入数组中的记录加入零售表格:编码按条码/助记码解析出商品编号、颜色、尺码；
    ''' 没有给出单价时按零售取价；加不进的记录(查不到、库存不足等)完成后一并提示
    ''' </summary>
    Public Sub InData_To_Dgv()
        ' IN_Rec_num is the last index, not a count: three imported records give 2, so the ReDim
        ' below makes slots 0 to 2, and -1 means nothing to add.
        If IN_Rec_num < 0 Then Exit Sub
        ReDim Ret_Input_Val(IN_Rec_num)
        For r As Integer = 0 To IN_Rec_num
            Dim Spbh As String = "", Ys As String = "", Cm As String = ""
            ' A code that resolves to no product, colour and size keeps the raw code as the
            ' product number, and takes colour and size from the file, with Nothing read as "".
            If Mdl_业务单据表格.From_Zjm_Get_SpbhYsCm(IN_spbh(r), Spbh, Ys, Cm) = False Then
                Spbh = IN_spbh(r)
                Ys = IIf(IsNothing(IN_ys(r)), "", IN_ys(r))
                Cm = IIf(IsNothing(IN_cm(r)), "", IN_cm(r))
            End If
            Ret_Input_Val(r).spbh = Spbh
            Ret_Input_Val(r).Ys = Ys
            Ret_Input_Val(r).Cm = Cm
            Ret_Input_Val(r).sl = IN_SL(r)
            Ret_Input_Val(r).Sou_Text = IN_spbh(r) & "," & IN_SL(r).ToString(OC_format_Num)
            ' Con_NotVal marks a missing price, so the retail price and discount are looked up;
            ' with a price given, a missing discount becomes 1.
            If IN_DJ(r) = Con_NotVal Then
                Get_Ls_DjANDZk(Spbh, Ys, Cm, IN_SL(r), Ret_Input_Val(r).Dj, Ret_Input_Val(r).Zk, LOC_Int_QTLS_chgdj)
            Else
                Ret_Input_Val(r).Dj = IN_DJ(r)
                Ret_Input_Val(r).Zk = IIf(IN_ZK(r) = Con_NotVal, 1, IN_ZK(r))
            End If
        Next
        Call 批量增加行(True, "=", False)
        ' The log reports IN_Rec_num + 1 records, so an IN_Rec_num of 2 logs "3条".
        Sysrec_Add(Now, OC_Curr_Gh, "前台零售-导入商品:" & (IN_Rec_num + 1).ToString & "条")
    End Sub
#End Region

End Class
