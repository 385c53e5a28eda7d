' Edits the offline-sale settings held as shared fields of OffLineSale.Mdl_断网销售, loading them into
' the controls when the form opens and writing them back on save. Saving first guards turning the
' mode off (pending data must upload) and turning it on (Check_Save), then copies every control
' into the module fields and calls write_gsxx to persist them. If the on/off flag changed, the
' program closes both connections and ends, so the new mode only takes effect on restart.
Option Compare Text
Imports WindowsApplication1.Mdl_全局变量
Imports System.Data.OleDb
Public Class FrmSet_OffLineSale
    ''' <summary>
    ''' Holds the on/off flag as it was before this save, so it can be compared with the newly
    ''' written value afterwards.
    ''' </summary>
    Dim Sou_LOC_Int_OffLineSale_Use As Integer = 0

    Public Sub New()
        InitializeComponent()
        MyProg.Mdl_公共子程序.SetIcon(Me)
    End Sub

    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        ' Captured before the fields are overwritten below; reading it later would always match
        ' the new value.
        Sou_LOC_Int_OffLineSale_Use = OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Use
        ' Only the switch from enabled (1) to unchecked triggers the upload guard; enabling or
        ' keeping the same state skips it.
        If Sou_LOC_Int_OffLineSale_Use = 1 And (Not chkOffLineSale_Use.Checked) Then
            If OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag = True Then
                ' A False result aborts the save before any field is written, so settings stay
                ' unchanged.
                If OffLineSale.Mdl_断网销售.Upload_Data(False, False) = False Then
                    MessageBox.Show("还有资料没有上传到主机，请先确认所有资料上传到主机后再启用在线模式!")
                    Exit Sub
                End If
            End If
        End If
        If Not Check_Save() Then Exit Sub
            OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Use = IIf(chkOffLineSale_Use.Checked, 1, 0)
            OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Must = IIf(chkOffLineSale_Must.Checked, 1, 0)
            ' The three options are tested independently; if none is checked the previous mode
            ' value is kept.
            If OptOffLineSale_Down_EnterSoft.Checked = True Then OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Down_Mode = 1
            If OptOffLineSale_Down_Date.Checked = True Then OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Down_Mode = 2
            If OptOffLineSale_Down_No.Checked Then OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Down_Mode = 0
            OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Upload_Mode_ExitSystem = IIf(ChkOffLineSale_Upload_Mode_ExitSystem.Checked, 1, 0)
            OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Upload_Mode_Sleep = IIf(ChkOffLineSale_Upload_Mode_Sleep.Checked, 1, 0)
            OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Upload_Mode_Sleep_Time = NUDOffLineSale_Upload_Mode_Sleep_Time.Value
            OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Down_LinkState = IIf(chkOffLineSale_Down_LinkState.Checked, 1, 0)
        write_gsxx() '保存信息
        ' Example: stored 1, checkbox cleared, so the new value 0 differs and the program restarts
        ' instead of just confirming.
        If OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Use <> Sou_LOC_Int_OffLineSale_Use Then
            MessageBox.Show("保存完成！" & vbCrLf & "您已改变了断网模式，软件将自动退出，请重新进入！")
            ' Cleared before the connections close and End terminates the process without
            ' returning to the caller.
            Close_Window_Prompt_Flag = False
            CNmain.Close()
            CNsys.Close()
            End
        Else
            MessageBox.Show("保存完成！")
        End If

    End Sub

    Private Function Check_Save() As Boolean
        ' Validation applies only when enabling; turning the mode off is never blocked here.
        If Not chkOffLineSale_Use.Checked Then Return True
        If LOA_Int_qcjz_flag = 1 Then
            MessageBox.Show("当前还没有结束期初状态，不能启用断网销售功能！")
            Return False
        End If
        Dim Cur_Str_dbtype As String = ""
        Dim Cur_str_dbpath As String = ""
        '数据库路径有可能会空了（比如空格符）
        Cur_Str_dbtype = Read_gsxx_simp_para("DbType")
        Cur_str_dbpath = Read_gsxx_simp_para("数据库路径")
        ' True means the configured database is already on this computer, so enabling is refused.
        If OffLineSale.Mdl_断网销售.Check_DbType_DbPath_Samp(Cur_Str_dbtype, Cur_str_dbpath) = True Then
            MessageBox.Show("当前的数据库已经是在本机电脑上，不需要启用断网销售功能！")
            Return False
        End If
        If Not OffLineSale.Mdl_断网销售.Check_Djbh_Have_Jqbh() Then
            MessageBox.Show("使用断网销售前，请先将【单据编号】定义里的【零售单】中间项选择【机器编号】项，防止与其它分机重复单号！" & vbCrLf & "不同的收银电脑请设置不同的机器编号" & vbCrLf & "设置方法:【基础数据维护】-【公司信息】")
            Return False
        End If
        ' On failure this returns False without showing a message of its own here.
        If Not OffLineSale.Mdl_断网销售.Check_LocalJqbh_Exist_Server(OC_Curr_jqbh, CNmain) Then Return False
        Return True
    End Function
    Private Sub frmset_qtyw_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Me.chkOffLineSale_Use.Checked = IIf(OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Use = 1, True, False)
            Me.chkOffLineSale_Must.Checked = IIf(OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Must = 1, True, False)
            Select Case OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Down_Mode
                Case 1 : OptOffLineSale_Down_EnterSoft.Checked = True
                Case 2 : OptOffLineSale_Down_Date.Checked = True
                Case 0 : OptOffLineSale_Down_No.Checked = True
                ' Unrecognised stored modes display as the first option, so saving afterwards
                ' stores mode 1.
                Case Else
                    OptOffLineSale_Down_EnterSoft.Checked = True
            End Select
            Me.ChkOffLineSale_Upload_Mode_ExitSystem.Checked = IIf(OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Upload_Mode_ExitSystem = 1, True, False)
            Me.ChkOffLineSale_Upload_Mode_Sleep.Checked = IIf(OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Upload_Mode_Sleep = 1, True, False)
            ' Raises a stored time below the control's minimum to that minimum, for example 0
            ' shown as 1 when the minimum is 1.
            Me.NUDOffLineSale_Upload_Mode_Sleep_Time.Value = IIf(OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Upload_Mode_Sleep_Time < NUDOffLineSale_Upload_Mode_Sleep_Time.Minimum, NUDOffLineSale_Upload_Mode_Sleep_Time.Minimum, OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Upload_Mode_Sleep_Time)
            Me.chkOffLineSale_Down_LinkState.Checked = IIf(OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Down_LinkState = 1, True, False)

    End Sub
End Class
