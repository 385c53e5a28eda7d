Option Compare Text
Imports System.IO
Imports System.Net
Imports System.Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>
''' 短信发送的设置(系统设置 中的一页)：短信服务商的接口地址、帐号、密码、签名保存在 新系统设置，
''' 并可发送一条短信检查设置。短信以 HTTP POST 发送到接口地址
''' (account、password、mobile、content、sign)，服务商应答 0 或 ok 表示发送成功。
''' </summary>
Public Class Frmset_SendEsms
    ''' <summary>
    ''' Used on Load when no interface address has been saved.
    ''' </summary>
    Public Const Esms_Url_Default As String = "http://sms.softvendor.example/sms/send.ashx"

    Public Sub New()
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
    End Sub

    Private Sub Frmset_SendEsms_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txturl.Text = Read_sysinfo_simp_para("短信接口地址")
        If txturl.Text = "" Then txturl.Text = Esms_Url_Default
        txtuser.Text = Read_sysinfo_simp_para("短信帐号")
        txtpass.Text = Read_sysinfo_simp_para("短信密码")
        txtsign.Text = Read_sysinfo_simp_para("短信签名")
        ' Without a saved signature the company name LOC_Str_gsmc is offered.
        If txtsign.Text = "" Then txtsign.Text = LOC_Str_gsmc
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        ' Only the interface address is required; if writing it fails, nothing else is written.
        If txturl.Text.Trim = "" Then MessageBox.Show("请录入短信接口地址！") : txturl.Focus() : Exit Sub
        If write_sysinfo_simp_para("短信接口地址", txturl.Text.Trim) = False Then Exit Sub
        write_sysinfo_simp_para("短信帐号", txtuser.Text.Trim)
        ' The password is stored untrimmed, just as btnsend passes it to Send_Esms.
        write_sysinfo_simp_para("短信密码", txtpass.Text)
        write_sysinfo_simp_para("短信签名", txtsign.Text.Trim)
        Call Sysrec_Add(Now, OC_Curr_Gh, "修改短信发送设置")
        MessageBox.Show("保存成功！", "提示")
    End Sub

    Private Sub btnsend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsend.Click
        If txtsj.Text.Trim = "" Then MessageBox.Show("请录入手机号码！") : txtsj.Focus() : Exit Sub
        If txtnr.Text.Trim = "" Then MessageBox.Show("请录入短信内容！") : txtnr.Focus() : Exit Sub
        Dim Ret As String = ""
        Cursor = Cursors.WaitCursor
        ' The test uses the current text boxes, not the saved settings, so settings can be tried
        ' before saving; Send_Esms catches its own errors, so the cursor is always reset.
        Dim Ok As Boolean = Send_Esms(txturl.Text.Trim, txtuser.Text.Trim, txtpass.Text, txtsign.Text.Trim, txtsj.Text.Trim, txtnr.Text, Ret)
        Cursor = Cursors.Default
        If Ok Then
            MessageBox.Show("短信发送成功！", "提示")
        Else
            MessageBox.Show("短信发送失败！" & vbCrLf & Ret, "提示")
        End If
    End Sub

    ''' <summary>
    ''' 发送一条短信；Ret_Msg 返回服务商的应答或错误信息
    ''' </summary>
    Public Shared Function Send_Esms(ByVal Url As String, ByVal User As String, ByVal Pass As String, ByVal Sign As String, ByVal Mobile As String, ByVal Content As String, ByRef Ret_Msg As String) As Boolean
        Try
            ' Every field is percent-encoded with Uri.EscapeDataString, so "&" or "=" in the
            ' content cannot split the form fields; the body is then sent as UTF-8 bytes.
            Dim Post As String = "account=" & Uri.EscapeDataString(User) & "&password=" & Uri.EscapeDataString(Pass) _
                                 & "&mobile=" & Uri.EscapeDataString(Mobile) & "&content=" & Uri.EscapeDataString(Content) & "&sign=" & Uri.EscapeDataString(Sign)
            Dim Bytes() As Byte = Encoding.UTF8.GetBytes(Post)
            Dim Req As HttpWebRequest = CType(WebRequest.Create(Url), HttpWebRequest)
            Req.Method = "POST"
            ' Timeout is 10000 ms, that is 10 seconds, for getting the request stream and the
            ' response.
            Req.Timeout = 10000
            Req.ContentType = "application/x-www-form-urlencoded"
            ' ContentLength must equal the number of bytes written below.
            Req.ContentLength = Bytes.Length
            Using S As Stream = Req.GetRequestStream()
                S.Write(Bytes, 0, Bytes.Length)
            End Using
            Using Resp As HttpWebResponse = CType(Req.GetResponse(), HttpWebResponse)
                Using Rd As New StreamReader(Resp.GetResponseStream(), Encoding.UTF8)
                    Ret_Msg = Rd.ReadToEnd().Trim
                End Using
            End Using
            ' Under Option Compare Text the comparison ignores case, so "OK" or "Ok" also counts
            ' as success.
            Return Ret_Msg = "0" Or Ret_Msg = "ok"
        Catch ex As Exception
            ' Any exception, including network errors, timeouts and error statuses that
            ' GetResponse raises as WebException, yields False with the exception message in
            ' Ret_Msg.
            Ret_Msg = ex.Message
            Return False
        End Try
    End Function
End Class
