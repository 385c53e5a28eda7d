' Shared WinForms helpers: taking a barcode payment, opening pick and maintenance dialogs, looking
' up numbers by name in the lookup arrays held by Mdl_填充, and showing a context menu for a grid
' cell. Pay reads a payment code from a modal dialog and sends it to the Alipay or WeChat Pay
' client depending on the code's first two digits. The lookup and existence helpers only read
' SysVal_Ys_Info and SysVal_Cm_Info, so those arrays must be filled before the helpers are called.
' Option Compare Text makes every `=` and Select Case string comparison in this file
' case-insensitive.
Option Compare Text

Imports Microsoft.VisualBasic
Imports System.Security.Cryptography
Imports System.Reflection
Imports System
Imports System.Data.SqlClient
Imports System.Threading.Thread




Namespace MyProg
Partial Module Mdl_公共子程序



    ''' <summary>
    ''' Returns the channel name "支付宝" or "微信" on success and "" on any failure or cancel; each
    ''' failure path shows its own message box, so callers only need to test for "".
    ''' </summary>
    Public Function Pay(ByVal zfje As Decimal) As String
        Try
            If zfje = 0 Then
                MessageBox.Show("0 金额不需要支付！")
                Return ""
            End If
            Dim fkm As String = ""

            Using frm As New frmpay_input_fkm(zfje.ToString("0.00"))
                If frm.ShowDialog <> Windows.Forms.DialogResult.OK Then Return ""
                fkm = frm.txtfkm.Text
            End Using
            If String.IsNullOrEmpty(fkm) Then Return ""
            ' Rejecting codes under 10 characters also guarantees that Substring(0, 2) below
            ' cannot throw.
            If fkm.Length < 10 Then
                MessageBox.Show("付款码录入有误!")
                Return ""
            End If

            Dim fkm_Type As String = fkm.Substring(0, 2)
            ' For example, a code starting "28" goes to Alipay, while any other prefix, such as
            ' "13", falls to the WeChat branch.
            Select Case fkm_Type
                Case "25", "26", "27", "28", "29", "30" ''支付宝
                    If WindowsApplication1.ZFB_config.Config.appId = "" Then
                        MessageBox.Show("支付宝的支付参数没有设置或是读取不成功,请与软件开发商联系。  【系统】--【关于系统】！")
                        Return ""
                    End If


                    Dim p As ZFB_F2FPay.ZFB_BarcodePay = New ZFB_F2FPay.ZFB_BarcodePay()
                    Dim aPay_Rst As String = "0"

                    aPay_Rst = p.Alipay_RSA_Submit(fkm, zfje)
                    Select Case aPay_Rst
                        ' The Alipay client's result counts as paid when it is any of these three
                        ' strings; any other string is shown to the user as the failure reason.
                        Case "0", "SUCCESS", "10000"
                            Return "支付宝"
                        Case Else
                            MessageBox.Show("支付失败！" & vbCrLf & aPay_Rst)
                            Return ""
                    End Select
                Case Else    ''微信
                    If WxPayAPI.WxPayConfig.APPID = "" Or WxPayAPI.WxPayConfig.MCHID = "" Or WxPayAPI.WxPayConfig.KEY = "" Or WxPayAPI.WxPayConfig.BODY = "" Then
                        MessageBox.Show("微信支付的支付参数没有设置或是读取不成功,请与软件开发商联系。  【系统】--【关于系统】！")
                        Return ""
                    End If


                    ' The amount is rounded to two decimals (12.5 becomes "12.50") and converted
                    ' back with CDec, so WeChat receives the same two-decimal value that the
                    ' dialog displayed.
                    Dim tx_je As String = zfje.ToString("0.00")
                    If String.IsNullOrEmpty(tx_je) Then
                        MessageBox.Show("交易结算金额不对！")
                        Return ""
                    End If

                    Dim rst As String = WxPayAPI.MicroPay.Run(WxPayAPI.WxPayConfig.BODY, CDec(tx_je), fkm)
                    If rst.ToUpper = "SUCCESS".ToUpper Then
                        Return "微信"
                    Else
                        ' On failure, the response is split on '<' to find the segment that
                        ' mentions err_code_des; if no segment does, st keeps the whole response.
                        Dim s As String() = (rst).Split("<"c)
                        Dim st As String = rst.ToString
                        For i As Integer = 0 To s.GetUpperBound(0)
                            If s(i).IndexOf("err_code_des") >= 0 Then
                                st = s(i)
                                Exit For
                            End If
                        Next
                        For i As Integer = 0 To s.GetUpperBound(0)
                            If s(i).IndexOf("err_code_des") >= 0 Then
                                st = s(i)
                                Exit For
                            End If
                        Next
                        ' Each Trim removes only its own character from both ends, in order. For
                        ' example, "br>" becomes "r>", then ">", then "".
                        st = st.Trim("b"c).Trim("r"c).Trim(">"c)

                        MessageBox.Show("支付失败！" & vbCrLf & st)
                        Return ""
                    End If
            End Select

        Catch ex As Exception
            ' Any exception from the dialog or either payment client ends here with the full
            ' exception text, and "" is returned.
            MessageBox.Show("支付失败！" & vbCrLf & ex.ToString)
            Return ""
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Returns frm.Ret_Mc only when the dialog closes with OK; cancel or close gives "".
    ''' </summary>
    Public Function Selct_btn_info_RetMC(ByVal Mc() As String, ByVal TitleName As String, Optional ByVal Font_Bold_Mc As String = "") As String
        Using frm As New frmselect_Btn
            frm.Disp_Info(Mc, TitleName, Font_Bold_Mc)
            If frm.ShowDialog = DialogResult.OK Then
                Return frm.Ret_Mc
            End If
        End Using
        Return ""
    End Function


    Public Sub SetIcon(ByRef F As Form)
        F.Icon = My.Resources.图标
    End Sub

    ''' <summary>
    ''' Scans the colour list linearly and returns the bh of the first entry whose name matches
    ''' ignoring case; a Nothing name or no match gives "".
    ''' </summary>
    Public Function GetYs_bh(ByVal mc As String) As String
        Dim i, s As Integer
        If IsNothing(mc) Then Return ""
        For i = 0 To Mdl_填充.SysVal_Ys_Info.GetUpperBound(0)
            If SysVal_Ys_Info(i).mc.ToUpper = mc.ToUpper Then
                Return SysVal_Ys_Info(i).bh
            End If
        Next
        Return ""
    End Function
    ''' <summary>
    ''' Same lookup as GetYs_bh, but against the size list SysVal_Cm_Info.
    ''' </summary>
    Public Function GetCm_bh(ByVal mc As String) As String
        Dim i, s As Integer
        If IsNothing(mc) Then Return ""
        For i = 0 To Mdl_填充.SysVal_Cm_Info.GetUpperBound(0)
            If SysVal_Cm_Info(i).mc.ToUpper = mc.ToUpper Then
                Return SysVal_Cm_Info(i).bh
            End If
        Next
        Return ""
    End Function
    ''' <summary>
    ''' Opens the maintenance dialog modally for the given item type and disposes it once the dialog
    ''' closes.
    ''' </summary>
    Public Sub Set_yscm(ByVal InfoType As String)
        Dim frm As New frminputBhMc
        If frm Is Nothing OrElse frm.IsDisposed Then Return
        frm.Set_Item_Type = InfoType
        frm.ShowDialog()
        frm.Dispose()
    End Sub
    ''' <summary>
    ''' An empty name counts as existing, and so does Nothing, because VB compares Nothing equal to
    ''' ""; matching ignores case under Option Compare Text.
    ''' </summary>
    Public Function Check_Ysmc_Exist(ByVal Ysmc As String) As Boolean
        Dim i As Integer
        Check_Ysmc_Exist = False
        If Ysmc = "" Then
            Return True
        End If
        For i = 0 To Mdl_填充.SysVal_Ys_Info.GetUpperBound(0)
            If Ysmc = SysVal_Ys_Info(i).mc Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Same rules as Check_Ysmc_Exist, applied to the size list.
    ''' </summary>
    Public Function Check_Cmmc_Exist(ByVal Cmmc As String) As Boolean
        Dim i As Integer
        Check_Cmmc_Exist = False
        If Cmmc = "" Then
            Return True
        End If
        For i = 0 To Mdl_填充.SysVal_Cm_Info.GetUpperBound(0)
            If Cmmc = SysVal_Cm_Info(i).mc Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Sub Set_info(ByVal InfoType As String)

        Dim frm As New Frminfo
        If frm Is Nothing OrElse frm.IsDisposed Then Return
        frm.Set_Item_Type = InfoType
        frm.ShowDialog()
        frm.Dispose()
    End Sub


    ''' <summary>
    ''' Opens Frminfo in selection mode and returns get_select_val() only when the dialog closes
    ''' with OK.
    ''' </summary>
    Public Function Select_info(ByVal InfoType As String) As String

        Using frm As New Frminfo

            If frm Is Nothing OrElse frm.IsDisposed Then Return ""
            frm.Set_Item_Type = InfoType
            frm.Set_Select_Mode()

            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return frm.get_select_val()
            End If
        End Using

        Return ""

    End Function

    ''' <summary>
    ''' Hit-tests the mouse point and opens the context menu only over a data cell; headers give
    ''' index -1 and are skipped. The menu receives the column header text, the cell's formatted
    ''' value and ywlx, and appears at the given screen position.
    ''' </summary>
    Public Sub proc_dgv_mouse_right(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs, ByVal mouseposition As System.Drawing.Point, Optional ByVal ywlx As String = "")
        Dim my選擇右鍵 As Windows.Forms.DataGridView.HitTestInfo = CType(sender, DataGridView).HitTest(e.X, e.Y)
        If my選擇右鍵.ColumnIndex > -1 And my選擇右鍵.RowIndex > -1 Then
            Dim dc As DataGridViewCell
            dc = CType(sender, DataGridView)(my選擇右鍵.ColumnIndex, my選擇右鍵.RowIndex)
            Dim cm_mc, v As String
            cm_mc = CType(sender, DataGridView).Columns(my選擇右鍵.ColumnIndex).HeaderText.ToString
            v = dc.FormattedValue.ToString
            Dim frm As New ContextMenuStrip_dgv(CType(sender, DataGridView), my選擇右鍵.ColumnIndex, my選擇右鍵.RowIndex, cm_mc, v, ywlx)
            frm.Show(mouseposition.X, mouseposition.Y)
        End If

    End Sub

End Module
End Namespace
