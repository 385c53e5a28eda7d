' Opens, steps through, deletes and audits business documents by switching on a document-type code
' and handing off to a routine for that type. The Creat_New_Windows_* functions build a form, put
' it in the "新增" state, show it and then preset the customer or supplier. Look_TempSave_DJ reuses
' them to reload a temporarily saved document. Look_dj_UpORDown finds the neighbouring document
' number in the current store and opens it through Look_YWDJ, and Del_YWDJ can call
' Check_djbh_StoreName first to refuse deletion of another store's pending documents. Option
' Compare Text makes string "=" and Select Case on strings ignore case.
Option Compare Text
Imports WindowsApplication1.Dj_operation.Dj_operation
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyTempSave
Imports WindowsApplication1.MyYgxx

Module Mdl_单据打开_删除
    ''' <summary>
    ''' Shared builder used only by Look_dj_UpORDown, which replaces it with a new instance before
    ''' each query; Check_djbh_StoreName declares its own local SqlStr that hides this one.
    ''' </summary>
    Private SqlStr As New System.Text.StringBuilder
#Region "新建窗口"
    ''' <summary>
    ''' Builds a wholesale form of type Pf_zsd and returns Nothing if the form is disposed or
    ''' refuses the "新增" state, so callers must test for Nothing. TH_Flag False makes it a sale
    ''' rather than a return. The customer is applied only after Show, and an empty Khbh leaves it
    ''' unset.
    ''' </summary>
    Public Function Creat_New_Windows_pf_xs(ByVal Khbh As String) As frmpf '创建新的批发单窗口
        Dim Frm As New frmpf(YwDj_Type.Pf_zsd, True)
        If Frm Is Nothing OrElse Frm.IsDisposed = True Then Return Nothing
        If Frm.Set_Window_Work_State("新增") = False Then
            Frm.Dispose()
            Return Nothing
        End If
        Frm.TH_Flag = False
        Frm.ZF_Flag = False '设置当前窗体状态为"不作废"
        Frm.Show()
        If Khbh <> "" Then
            Frm.Uc_kh1.SetBh(Khbh) '设置客户
        End If
        Return Frm
    End Function
    ''' <summary>
    ''' Same steps as Creat_New_Windows_pf_xs with the same Pf_zsd type; only TH_Flag True makes
    ''' this window a return instead of a sale.
    ''' </summary>
    Public Function Creat_New_Windows_pf_th(ByVal Khbh As String) As frmpf '创建新的批发退货单窗口
        Dim Frm As New frmpf(YwDj_Type.Pf_zsd, True)
        If Frm Is Nothing OrElse Frm.IsDisposed = True Then Return Nothing
        If Frm.Set_Window_Work_State("新增") = False Then
            Frm.Dispose()
            Return Nothing
        End If
        Frm.TH_Flag = True
        Frm.ZF_Flag = False  '设置当前窗体状态为"不作废"
        Frm.Show()
        If Khbh <> "" Then
            Frm.Uc_kh1.SetBh(Khbh) '设置客户
        End If
        Return Frm
    End Function
    ''' <summary>
    ''' Uses the pf_cjtzd type and leaves TH_Flag and ZF_Flag at whatever the form itself sets.
    ''' </summary>
    Public Function Creat_New_Windows_pf_tk(ByVal Khbh As String) As frmpf '创建新的批发调价单窗口
        Dim Frm As New frmpf(YwDj_Type.pf_cjtzd, True)
        If Frm Is Nothing OrElse Frm.IsDisposed = True Then Return Nothing
        If Frm.Set_Window_Work_State("新增") = False Then
            Frm.Dispose()
            Return Nothing
        End If
        Frm.Show()
        If Khbh <> "" Then
            Frm.Uc_kh1.SetBh(Khbh) '设置客户
        End If
        Return Frm
    End Function
    ''' <summary>
    ''' The receipt form has no work-state step and gives nothing back to the caller. When a
    ''' customer is given, Find_sp runs after SetBh, so it sees the customer already set.
    ''' </summary>
    Public Sub Creat_New_Windows_Xssk(ByVal Khbh As String) '創建新的銷售收款單窗口
        Dim Frm As New frmsk()
        If Frm Is Nothing OrElse Frm.IsDisposed = True Then Exit Sub
        Frm.Show()
        If Khbh <> "" Then
            Frm.Uc_kh1.SetBh(Khbh) '设置客户
            Frm.Find_sp()
        End If
    End Sub
    Public Sub Creat_New_Windows_Xsys(ByVal Khbh As String) '創建新的銷售預收單窗口
        Dim Frm As New frmsk_ys()
        If Frm Is Nothing OrElse Frm.IsDisposed = True Then Exit Sub
        Frm.Show()
        If Khbh <> "" Then
            Frm.Uc_kh1.SetBh(Khbh) '设置客户
        End If
    End Sub

    ''' <summary>
    ''' Purchase counterpart of Creat_New_Windows_pf_xs; the purchase form's Set_Window_Work_State
    ''' takes an extra True argument, and the supplier is preset through Uc_Gys1 after Show.
    ''' </summary>
    Public Function Creat_New_Windows_Cg_jh(ByVal GYsbh As String) As Frmjh '创建新的进货单窗口
        Dim Frm As New Frmjh(YwDj_Type.Jh_zsd, True)
        If Frm Is Nothing OrElse Frm.IsDisposed = True Then Return Nothing
        If Frm.Set_Window_Work_State("新增", True) = False Then
            Frm.Dispose()
            Return Nothing
        End If
        Frm.TH_Flag = False
        Frm.ZF_Flag = False  '设置当前窗体状态为"不作废"
        Frm.Show()
        If GYsbh <> "" Then
            Frm.Uc_Gys1.SetBh(GYsbh) '设置供应商
        End If
        Return Frm
    End Function
    ''' <summary>
    ''' Purchase return: same Jh_zsd type as the purchase window, told apart only by TH_Flag True.
    ''' </summary>
    Public Function Creat_New_Windows_Cg_th(ByVal GYsbh As String) As Frmjh '创建新的进货退货单窗口
        Dim Frm As New Frmjh(YwDj_Type.Jh_zsd, True)
        If Frm Is Nothing OrElse Frm.IsDisposed = True Then Return Nothing
        If Frm.Set_Window_Work_State("新增", True) = False Then
            Frm.Dispose()
            Return Nothing
        End If
        Frm.TH_Flag = True
        Frm.ZF_Flag = False  '设置当前窗体状态为"不作废"
        Frm.Show()
        If GYsbh <> "" Then
            Frm.Uc_Gys1.SetBh(GYsbh) '设置供应商
        End If
        Return Frm
    End Function
    Public Function Creat_New_Windows_Cg_tk(ByVal GYsbh As String) As Frmjh '创建新的进货调价单窗口
        Dim Frm As New Frmjh(YwDj_Type.Jh_cjtzd, True)
        If Frm Is Nothing OrElse Frm.IsDisposed = True Then Return Nothing
        If Frm.Set_Window_Work_State("新增", True) = False Then
            Frm.Dispose()
            Return Nothing
        End If
        Frm.Show()
        If GYsbh <> "" Then
            Frm.Uc_Gys1.SetBh(GYsbh) '设置供应商
        End If
        Return Frm
    End Function

    ''' <summary>
    ''' The inventory forms (count, loss, overflow, warehouse move, transfer) take only the True
    ''' constructor flag and have no partner to preset.
    ''' </summary>
    Public Function Creat_New_Windows_Pd() As frmkcpd '创建新的盘点单窗口
        Dim Frm As New frmkcpd(True)
        If Frm Is Nothing OrElse Frm.IsDisposed = True Then Return Nothing
        If Frm.Set_Window_Work_State("新增") = False Then
            Frm.Dispose()
            Return Nothing
        End If
        Frm.Show()
        Return Frm
    End Function
    Public Function Creat_New_Windows_Bs() As frmkcbs '创建新的报损单窗口
        Dim Frm As New frmkcbs(True)
        If Frm Is Nothing OrElse Frm.IsDisposed = True Then Return Nothing
        If Frm.Set_Window_Work_State("新增") = False Then
            Frm.Dispose()
            Return Nothing
        End If
        Frm.Show()
        Return Frm
    End Function
    Public Function Creat_New_Windows_By() As frmkcby '创建新的报溢单窗口
        Dim Frm As New frmkcby(True)
        If Frm Is Nothing OrElse Frm.IsDisposed = True Then Return Nothing
        If Frm.Set_Window_Work_State("新增") = False Then
            Frm.Dispose()
            Return Nothing
        End If
        Frm.Show()
        Return Frm
    End Function
    Public Function Creat_New_Windows_Zc() As frmkczc '创建新的转仓单窗口
        Dim Frm As New frmkczc(True)
        If Frm Is Nothing OrElse Frm.IsDisposed = True Then Return Nothing
        If Frm.Set_Window_Work_State("新增") = False Then
            Frm.Dispose()
            Return Nothing
        End If
        Frm.Show()
        Return Frm
    End Function
    Public Function Creat_New_Windows_Db() As frmkcdb '创建新的调拨单窗口
        Dim Frm As New frmkcdb(True)
        If Frm Is Nothing OrElse Frm.IsDisposed = True Then Return Nothing
        If Frm.Set_Window_Work_State("新增") = False Then
            Frm.Dispose()
            Return Nothing
        End If
        Frm.Show()
        Return Frm
    End Function
    Public Sub Creat_New_Windows_Cgyf(ByVal GYsbh As String) '創建新的采购预付單窗口
        Dim Frm As New Frmfk_yf()
        If Frm Is Nothing OrElse Frm.IsDisposed = True Then Exit Sub
        Frm.Show()
        If GYsbh <> "" Then
            Frm.Uc_Gys1.SetBh(GYsbh) '设置供应商
        End If
    End Sub
    Public Sub Creat_New_Windows_Cgfk(ByVal GYsbh As String) '創建新的采购付款單窗口
        Dim Frm As New frmfk()
        If Frm Is Nothing OrElse Frm.IsDisposed = True Then Exit Sub
        Frm.Show()
        If GYsbh <> "" Then
            Frm.Uc_Gys1.SetBh(GYsbh) '设置供应商
            Frm.Find_sp()
        End If
    End Sub
#End Region
#Region "期初金额直接存储"
    ''' <summary>
    ''' Builds a purchase form with the False flag and never shows it, using it only to run
    ''' Save_QC_DJ for a supplier opening balance. The function returns False as soon as the save
    ''' reports failure, and the form is disposed after a successful save.
    ''' </summary>
    Public Function Gys_Save_qc_dj(ByVal Sougysbh As String, ByVal gysbh As String, ByVal je As Decimal) As Boolean
        Dim Frm As New Frmjh(YwDj_Type.Jh_zsd, False)
        If Frm.Save_QC_DJ(Sougysbh, gysbh, je) = False Then Return False
        Frm.Dispose()
        Return True
    End Function
    Public Function KH_Save_qc_dj(ByVal Soukhbh As String, ByVal khbh As String, ByVal je As Decimal) As Boolean
        ' Same pattern for customers.
        Dim Frm As New frmpf(YwDj_Type.Pf_zsd, False)
        ' Unlike the supplier version, this one also gives up if the form could not be created or
        ' is already disposed.
        If Frm Is Nothing OrElse Frm.IsDisposed = True Then Return False
        If Frm.Save_QC_DJ(Soukhbh, khbh, je) = False Then Return False
        Frm.Dispose()
        Return True
    End Function
#End Region
#Region "查看单据"
    ''' <summary>
    ''' Returns the number of the previous ("up", any case) or next document of the same type in the
    ''' current store and opens it, or returns "" with a message. Only the inventory types plus
    ''' Jh_zsd, Pf_zsd and Lsd map to a table; any other type leaves djmc empty, so no query runs
    ''' and "not found" is shown. Numbers compare as text, so from "JH0005" the "up" query returns
    ''' the largest number below it in that store, e.g. "JH0004".
    ''' </summary>
    Public Function Look_dj_UpORDown(ByVal djtype As String, ByVal CurDjbh As String, ByVal fx_up_down As String) As String
        Dim Rs As OleDb.OleDbDataReader = Nothing
        Try
            Dim djmc As String = ""
            Select Case djtype
                Case YwDj_Type.Pd_zsd
                    djmc = "盘点单"
                Case YwDj_Type.Zc_zsd
                    djmc = "转仓单"
                Case YwDj_Type.Bs_zsd
                    djmc = "报损单"
                Case YwDj_Type.By_zsd
                    djmc = "报溢单"
                Case YwDj_Type.Db_zsd
                    djmc = "调拨单"

                Case YwDj_Type.Jh_zsd
                    djmc = "进货总表"
                Case YwDj_Type.Pf_zsd
                    djmc = "批发总表"
                Case YwDj_Type.Lsd
                    djmc = "零售总表"
            End Select
            Dim dj_updowm As String = ""
            If djmc <> "" Then
                ' A fresh builder per call keeps earlier query text out of this one.
                SqlStr = New System.Text.StringBuilder
                SqlStr.Append("select top 1 单据编号 from " & djmc & " where [单据编号]")
                If fx_up_down.ToUpper = "up".ToUpper Then
                    ' Single quotes are doubled so the values stay inside their SQL literals. The
                    ' store filter keeps navigation inside the current store. Descending order
                    ' with TOP 1 picks the closest smaller number.
                    SqlStr.Append("< '" & CurDjbh.Replace("'", "''") & "' and 门店名称='" & [Mdl_全局变量].OC_Curr_StoreName.Replace("'", "''") & "' order by 单据编号 desc")
                Else
                    ' Any direction other than "up" looks forward, with ascending order picking
                    ' the closest larger number.
                    SqlStr.Append("> '" & CurDjbh.Replace("'", "''") & "' and 门店名称='" & [Mdl_全局变量].OC_Curr_StoreName.Replace("'", "''") & "' order by 单据编号 asc")
                End If
                CNmain.RunSql(SqlStr.ToString, Rs)
                If Rs.HasRows Then
                    Rs.Read()
                    ' Only the single row that TOP 1 allows is read.
                    dj_updowm = Rs("单据编号")
                End If
            End If

            If dj_updowm <> "" Then
                ' The neighbour opens neither minimized nor as a copy. If Look_YWDJ cannot open
                ' it, the caller gets "" as if nothing was found, but no "not found" message is
                ' shown.
                If Look_YWDJ(djtype, dj_updowm, False, False) Is Nothing Then dj_updowm = ""
                Return dj_updowm
            Else
                If fx_up_down.ToUpper = "up".ToUpper Then
                    MessageBox.Show("没能找到上一张单据！")
                Else
                    MessageBox.Show("没能找到下一张单据！")
                End If
                Return ""
            End If
        Catch ex As Exception
            MsgBox("读取单据记录出错！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return ""
        Finally
            ' The reader is closed in Finally so it is released even after an exception. It stays
            ' Nothing when no table matched and no query ran.
            If IsNothing(Rs) = False Then
                Rs.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Opens the query window and fills its filters from the arguments. The same number goes into
    ''' both range boxes, so the range covers exactly one document. The function returns False only
    ''' if the form could not be created, and True otherwise.
    ''' </summary>
    Public Function Look_DJ_FindLsjr(ByVal djbh As String, ByVal spbh As String, ByVal Start_rq As DateTime, ByVal End_rq As DateTime, Optional ByVal Ckname As String = "", Optional ByVal HDname As String = "", Optional ByVal StoreName As String = "") As Boolean
        Dim Frm As New frmqt_find
        If Frm Is Nothing OrElse Frm.IsDisposed = True Then Return False
        Frm.Show()
        Frm.Txtdjbh1.Text = djbh
        Frm.Txtdjbh2.Text = djbh

        If spbh <> "" Then
            Frm.UC_find_windows_sp1.Txtspbh.Text = spbh
            ' Set only when a product number is given, so an empty spbh leaves the form's
            ' product-window flag untouched.
            Frm.Find_SP_Window_FLag_SetAndRet = True
        End If
        If Ckname <> "" Then
            Frm.cmbck.Text = Ckname
        Else
            ' With no warehouse given, "所有仓库" is chosen only when Check_CMB_samp_strval accepts it
            ' for this combo; otherwise the combo keeps its own default. The store combo below
            ' follows the same rule.
            If Check_CMB_samp_strval(Frm.cmbck, "所有仓库") Then
                Frm.cmbck.Text = "所有仓库"
            End If
        End If
        If StoreName <> "" Then
            Frm.cmbStoreName.Text = StoreName
        Else
            If Check_CMB_samp_strval(Frm.cmbStoreName, "所有门店") Then
                Frm.cmbStoreName.Text = "所有门店"
            End If
        End If
        Frm.DTPrq1.Value = Start_rq
        Frm.DTPrq2.Value = End_rq
        Frm.cmbhdname.Text = HDname
        ' Detail display mode is chosen last, after every filter is in place.
        Frm.Optdispmode_mx.Checked = True
        Return True
    End Function
    ''' <summary>
    ''' Opens a new-document window of the matching type and loads the temporarily saved document
    ''' djbh into it, returning False for an empty number, a window that could not be made, or a
    ''' failed load. Jh_zsd and Pf_zsd always open as a purchase or sale, with TH_Flag False. A type
    ''' outside the list opens no window but still reaches the delete prompt and returns True.
    ''' </summary>
    Public Function Look_TempSave_DJ(ByVal djbh As String, ByVal DJ_TYPE As String) As Boolean
        If djbh = "" Then Return False
        Select Case DJ_TYPE

            Case YwDj_Type.Jh_zsd
                Dim Frm As Frmjh = Creat_New_Windows_Cg_jh("")
                If Frm Is Nothing Then Return False
                If Frm.Load_TempSave_Dj(djbh) = False Then Return False

            Case YwDj_Type.Jh_cjtzd
                Dim Frm As Frmjh = Creat_New_Windows_Cg_tk("")
                If Frm Is Nothing Then Return False
                If Frm.Load_TempSave_Dj(djbh) = False Then Return False

            Case YwDj_Type.Pf_zsd
                Dim Frm As frmpf = Creat_New_Windows_pf_xs("")
                If Frm Is Nothing Then Return False
                If Frm.Load_TempSave_Dj(djbh) = False Then Return False

            Case YwDj_Type.pf_cjtzd
                Dim Frm As frmpf = Creat_New_Windows_pf_tk("")
                If Frm Is Nothing Then Return False
                If Frm.Load_TempSave_Dj(djbh) = False Then Return False

            Case YwDj_Type.Pd_zsd
                Dim Frm As frmkcpd = Creat_New_Windows_Pd()
                If Frm Is Nothing Then Return False
                If Frm.Load_TempSave_Dj(djbh) = False Then Return False
            Case YwDj_Type.Zc_zsd
                Dim Frm As frmkczc = Creat_New_Windows_Zc()
                If Frm Is Nothing Then Return False
                If Frm.Load_TempSave_Dj(djbh) = False Then Return False
            Case YwDj_Type.Bs_zsd
                Dim Frm As frmkcbs = Creat_New_Windows_Bs()
                If Frm Is Nothing Then Return False
                If Frm.Load_TempSave_Dj(djbh) = False Then Return False
            Case YwDj_Type.By_zsd
                Dim Frm As frmkcby = Creat_New_Windows_By()
                If Frm Is Nothing Then Return False
                If Frm.Load_TempSave_Dj(djbh) = False Then Return False
            Case YwDj_Type.Db_zsd
                Dim Frm As frmkcdb = Creat_New_Windows_Db()
                If Frm Is Nothing Then Return False
                If Frm.Load_TempSave_Dj(djbh) = False Then Return False
        End Select

        ' Reached only after a successful load (or an unlisted type). Answering Yes passes the
        ' same number to Del_ALL.
        If System.Windows.Forms.MessageBox.Show("您现在要删除这个临时记录吗？", "删除", System.Windows.Forms.MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Del_ALL(djbh)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Both history viewers are modal. An exception from building or showing them is caught and
    ''' reported instead of reaching the caller.
    ''' </summary>
    Public Sub Look_Dj_Js_History(ByVal Djtype As String, ByVal Djbh As String)
        Try
            Dim Frm As New frmlook_dj_js_history(Djtype, Djbh)
            If Frm Is Nothing OrElse Frm.IsDisposed = True Then Exit Sub
            Frm.ShowDialog()
        Catch ex As Exception
            MessageBox.Show("查看单据的结算记录失败！" + vbCrLf + ex.Message)
        End Try
    End Sub
    Public Sub Look_Dj_Operation_History(ByVal Djtype As String, ByVal Djbh As String)
        Try
            Dim Frm As New FrmLook_dj_operation_history(Djtype, Djbh)
            If Frm Is Nothing OrElse Frm.IsDisposed = True Then Exit Sub
            Frm.ShowDialog()
        Catch ex As Exception
            MessageBox.Show("查看单据的操作记录失败！" + vbCrLf + ex.Message)
        End Try
    End Sub
#End Region

#Region "单据打开、删除、审核"
    ''' <summary>
    ''' Sends each type group to its own open routine. Copy_Flag reaches only the purchase,
    ''' wholesale and Cxd routines, and the minimize flag reaches only the purchase, wholesale and
    ''' inventory routines. Qtsr and Fyzc are opened with True here, while Chg_YWDJ passes False for
    ''' the same types. Unknown types return Nothing, which Look_dj_UpORDown treats as a failed
    ''' open.
    ''' </summary>
    Public Function Look_YWDJ(ByVal Ywlx As String, ByVal djbh As String, _
        ByVal _Windowstate_Min_flag As Boolean, ByVal Copy_Flag As Boolean) As System.Windows.Forms.Form
        Select Case Ywlx
            Case YwDj_Type.Jh_ydd, YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd
                Return Look_DJ_jh(djbh, Ywlx, Copy_Flag, _Windowstate_Min_flag)
            Case YwDj_Type.Pf_ydd, YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd
                Return Look_DJ_pf(djbh, Ywlx, Copy_Flag, _Windowstate_Min_flag)
            Case YwDj_Type.Pd_zsd, YwDj_Type.Pd_ydd  '盘点总单表 与 盘点单  仅支持查看
                Return Look_DJ_pd(djbh, Ywlx, _Windowstate_Min_flag)
            Case YwDj_Type.Bs_zsd, YwDj_Type.Bs_ydd  '报损总单表 与 报损单  仅支持查看
                Return Look_DJ_bs(djbh, Ywlx, _Windowstate_Min_flag)
            Case YwDj_Type.By_zsd, YwDj_Type.By_ydd  '报溢单  仅支持查看
                Return Look_DJ_by(djbh, Ywlx, _Windowstate_Min_flag)
            Case YwDj_Type.Db_zsd, YwDj_Type.Db_ydd  '调拨单
                Return Look_DJ_Db(djbh, Ywlx, _Windowstate_Min_flag)
            Case YwDj_Type.Zc_zsd, YwDj_Type.Zc_ydd  '转仓单
                Return Look_DJ_zc(djbh, Ywlx, _Windowstate_Min_flag)
            Case YwDj_Type.Qtsr '其它收入单
                Return Look_DJ_qtsr(djbh, True)
            Case YwDj_Type.Fyzc '费用支出单
                Return Look_DJ_fyzc(djbh, True)
            Case YwDj_Type.Fkd
                Return Look_DJ_FKD(djbh)
            Case YwDj_Type.Skd
                Return Look_DJ_SKD(djbh)
            Case YwDj_Type.Lsd, YwDj_Type.Lsthd
                Return Look_DJ_LSD(djbh)
            Case YwDj_Type.Yskd
                Return Look_DJ_ysd(djbh)
            Case YwDj_Type.Yfkd
                Return Look_DJ_yfd(djbh)
            Case YwDj_Type.Cxd
                Return Look_DJ_CX(djbh, Copy_Flag)
            Case Else
                Return Nothing
        End Select
    End Function
    ''' <summary>
    ''' Deletes the numbers in djbh through the routine for that type. The store check runs only
    ''' when Check_Qx_Flag is True, and a failed check stops before any deletion. Qtsr, Fyzc, Fkd,
    ''' Skd and Lsd return True without calling any routine. Yskd, Yfkd and Lsthd fall to Case Else
    ''' and return False.
    ''' </summary>
    Public Function Del_YWDJ(ByVal Ywlx As String, ByVal djbh() As String, ByVal Del_Operation_History_Flag As Boolean, Optional ByVal Check_Qx_Flag As Boolean = False) As Boolean
        If Check_Qx_Flag Then
            ' On a single-line If the colon-joined statements all belong to the Then part, so
            ' Return False runs only when the check fails.
            If Check_djbh_StoreName(Ywlx, djbh) = False Then MessageBox.Show("权限不足,操作终止!" + vbCrLf + vbCrLf + "当前工号的权限不允许删除不是自已门店录入的业务单据!") : Return False
        End If
        Select Case Ywlx
            Case YwDj_Type.Jh_ydd, YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd
                Return Del_DJ_jh(djbh, Ywlx, Del_Operation_History_Flag)
            Case YwDj_Type.Pf_ydd, YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd
                Return Del_DJ_pf(djbh, Ywlx, Del_Operation_History_Flag)
            Case YwDj_Type.Pd_zsd, YwDj_Type.Pd_ydd  '盘点总单表 与 盘点单 
                Return Del_DJ_pd(djbh, Ywlx, Del_Operation_History_Flag)
            Case YwDj_Type.Bs_zsd, YwDj_Type.Bs_ydd  '报损单
                Return Del_DJ_bs(djbh, Ywlx, Del_Operation_History_Flag)
            Case YwDj_Type.By_zsd, YwDj_Type.By_ydd  '报溢单 
                Return Del_DJ_by(djbh, Ywlx, Del_Operation_History_Flag)
            Case YwDj_Type.Db_zsd, YwDj_Type.Db_ydd  '调拨单
                Return Del_DJ_Db(djbh, Ywlx, Del_Operation_History_Flag)
            Case YwDj_Type.Zc_zsd, YwDj_Type.Zc_ydd  '转仓单
                Return Del_DJ_zc(djbh, Ywlx, Del_Operation_History_Flag)
            Case YwDj_Type.Qtsr, YwDj_Type.Fyzc, YwDj_Type.Fkd, YwDj_Type.Skd, YwDj_Type.Lsd
                Return True
            Case YwDj_Type.Cxd
                Return Del_DJ_CX(djbh)
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Declared without an As clause, so it returns Object. Only Qtsr and Fyzc are handled, both
    ''' opened with False where Look_YWDJ passes True.
    ''' </summary>
    Public Function Chg_YWDJ(ByVal Ywlx As String, ByVal djbh As String)
        Select Case Ywlx
            Case YwDj_Type.Qtsr '其它收入单
                Return Look_DJ_qtsr(djbh, False)
            Case YwDj_Type.Fyzc '费用支出单
                Return Look_DJ_fyzc(djbh, False)

            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Returns whatever string the type's audit routine produces. Purchase and wholesale accept all
    ''' three of their codes, but the inventory types are audited only for their zsd code, so their
    ''' ydd codes fall to Case Else. Every type without a routine returns "".
    ''' </summary>
    Public Function SH_YWDJ(ByVal Ywlx As String, ByVal Djbh As String) As String
        Select Case Ywlx
            Case YwDj_Type.Jh_ydd, YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd
                Return Djsh_jh(Djbh)
            Case YwDj_Type.Pf_ydd, YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd
                Return Djsh_pf(Djbh)
            Case YwDj_Type.Pd_zsd
                Return Djsh_Pd(Djbh)
            Case YwDj_Type.Bs_zsd
                Return Djsh_bs(Djbh)
            Case YwDj_Type.By_zsd
                Return Djsh_by(Djbh)
            Case YwDj_Type.Db_zsd
                ' The Db_zsd type is audited by Djsh_Dd.
                Return Djsh_Dd(Djbh)
            Case YwDj_Type.Zc_zsd
                Return Djsh_zc(Djbh)
            Case YwDj_Type.Qtsr, YwDj_Type.Fyzc, YwDj_Type.Fkd, YwDj_Type.Skd, YwDj_Type.Lsd, YwDj_Type.Yfkd, YwDj_Type.Yskd, YwDj_Type.Cxd '旧单据，无审核
                Return ""
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Returns True when deletion may go ahead. That happens when OC_Check_Ygqx reports the
    ''' own-store restriction is not in effect, when djbh is Nothing, or when the type has no
    ''' pending-audit table. Otherwise it returns False if any listed document in that table belongs
    ''' to another store, or if the query fails.
    ''' </summary>
    Public Function Check_djbh_StoreName(ByVal Ywlx As String, ByVal Djbh() As String) As Boolean
        If OC_Check_Ygqx("只允许修改删除自已门店的单据", False, "") = False Then Return True
        If Djbh Is Nothing Then Return True
        Dim Rs As OleDb.OleDbDataReader = Nothing
        Dim SqlStr As String = "", Djbh_Str As String = ""
        For i As Integer = 0 To Djbh.GetUpperBound(0)
            ' Each number is quoted with inner quotes doubled; {"A1","B'2"} becomes
            ' "'A1','B''2',".
            Djbh_Str &= "'" & Djbh(i).Replace("'", "''") & "',"
        Next
        ' Removes the trailing comma so the text forms a valid IN list: "'A1','B''2'".
        Djbh_Str = Djbh_Str.Trim(",".ToCharArray)
        SqlStr = "select 门店名称 from "
        Select Case Ywlx
            Case YwDj_Type.Jh_ydd, YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd
                SqlStr &= " 进货待审核单总表"
            Case YwDj_Type.Pf_ydd, YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd
                SqlStr &= " 批发待审核单总表"
            Case YwDj_Type.Pd_zsd, YwDj_Type.Pd_ydd  '盘点总单表 与 盘点单 
                SqlStr &= " 盘点待审核单"
            Case YwDj_Type.Bs_zsd, YwDj_Type.Bs_ydd  '报损单
                SqlStr &= " 报损待审核单"
            Case YwDj_Type.By_zsd, YwDj_Type.By_ydd  '报溢单 
                SqlStr &= " 报溢待审核单"
            Case YwDj_Type.Db_zsd, YwDj_Type.Db_ydd  '调拨单
                SqlStr &= " 调拨待审核单"
            Case YwDj_Type.Zc_zsd, YwDj_Type.Zc_ydd  '转仓单
                SqlStr &= " 转仓待审核单"
            Case Else
                Return True
        End Select
        ' Only the pending-audit table is searched. A number that is not in it returns no row and
        ' so passes the check.
        SqlStr &= " where 单据编号 in (" & Djbh_Str & ") and 门店名称<>'" & Mdl_全局变量.OC_Curr_StoreName.Replace("'", "''") & "'"
        Try
            CNmain.RunSql(SqlStr, Rs)
            ' A single row from another store is enough to refuse the whole batch.
            If Rs.HasRows Then
                Return False
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("检查单据的门店信息失败!" + vbCrLf + ex.Message)
            Return False
        Finally
            ' Closes the reader on every path, including the early Return statements inside Try.
            If IsNothing(Rs) = False Then Rs.Close()
        End Try

    End Function
#End Region

End Module
