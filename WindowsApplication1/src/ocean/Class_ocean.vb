Option Compare Text

Imports System.IO
Imports System.Net
Imports System.Text
Imports WindowsApplication1.MyVal.Mdl_全局常量

''' <summary>
''' 软件厂商云端的访问：启动、退出、升级时的检查和上下传，收款参数的读取。
''' 地址都是程序内置的厂商主机(OCEAN_http_url、ASHX.mdl_ashx 中的地址)。
''' 网络不通或厂商主机没有应答时，不影响软件的使用：检查视为允许，上下传和参数读取都跳过。
''' 厂商主机的应答是文本，每行 名称=值。
''' </summary>
Public Class Class_ocean
    ''' <summary>
    ''' Milliseconds, used for both the response wait and the stream read/write, so an unreachable
    ''' host holds up the caller for about five seconds per stage before the call gives Nothing.
    ''' </summary>
    Private Const Http_TimeOut As Integer = 5000

    ''' <summary>
    ''' 本软件在厂商云端的编号(新系统设置 软件编号，默认 000)
    ''' </summary>
    Public Shared ReadOnly Property SOFTID As String
        Get
            ' A setting that is Nothing or empty falls back to "000"; any other text is sent
            ' unchanged.
            If LOA_Str_softcode Is Nothing OrElse LOA_Str_softcode = "" Then Return "000"
            Return LOA_Str_softcode
        End Get
    End Property

    Private Shared Function Ocean_Url(ByVal PageName As String) As String
        Dim Host As String = OCEAN_http_url
        If Host.StartsWith("http://") = False And Host.StartsWith("https://") = False Then Host = "http://" & Host
        If Host.EndsWith("/") = False Then Host &= "/"
        Return Host & PageName
    End Function

    ''' <summary>
    ''' EscapeDataString turns "A&amp;B" into "A%26B", so a value cannot split the query or form
    ''' into extra fields; Nothing is sent as an empty value.
    ''' </summary>
    Private Shared Function Url_Para(ByVal Name As String, ByVal Val As String) As String
        If Val Is Nothing Then Val = ""
        Return Name & "=" & Uri.EscapeDataString(Val)
    End Function

    ''' <summary>
    ''' 访问厂商主机，返回应答文本；PostData 为 Nothing 时用 GET，否则 POST。失败返回 Nothing
    ''' </summary>
    Private Shared Function Http_Call(ByVal Url As String, ByVal PostData As String) As String
        ' Any failure ends in Nothing, which every caller here treats as "no reply": a timeout, an
        ' unreachable host, or an error status, since GetResponse throws WebException for those.
        Try
            Dim Req As HttpWebRequest = CType(WebRequest.Create(Url), HttpWebRequest)
            Req.Timeout = Http_TimeOut
            Req.ReadWriteTimeout = Http_TimeOut
            If PostData Is Nothing Then
                Req.Method = "GET"
            Else
                Req.Method = "POST"
                Req.ContentType = "application/x-www-form-urlencoded"
                ' ContentLength comes from the UTF-8 byte count, not the character count, because
                ' Chinese store names take several bytes per character.
                Dim Bytes() As Byte = Encoding.UTF8.GetBytes(PostData)
                Req.ContentLength = Bytes.Length
                Using S As Stream = Req.GetRequestStream()
                    S.Write(Bytes, 0, Bytes.Length)
                End Using
            End If
            Using Resp As HttpWebResponse = CType(Req.GetResponse(), HttpWebResponse)
                Using Rd As New StreamReader(Resp.GetResponseStream(), Encoding.UTF8)
                    Return Rd.ReadToEnd()
                End Using
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    '应答文本中 名称=值 的值，没有返回 Nothing
    Private Shared Function Get_Ret_Val(ByVal RetText As String, ByVal Name As String) As String
        ' Lines are split on LF after CR is dropped, so both CRLF and LF replies work. The first
        ' line whose name matches wins, and under Option Compare Text the match ignores case. Only
        ' the first "=" splits, so "msg=a=b" yields "a=b". Lines with no "=" or starting with "="
        ' are skipped.
        If RetText Is Nothing Then Return Nothing
        For Each Line As String In RetText.Replace(vbCr, "").Split(CChar(vbLf))
            Dim P As Integer = Line.IndexOf("="c)
            If P > 0 AndAlso Line.Substring(0, P).Trim = Name Then Return Line.Substring(P + 1).Trim
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' 向厂商云端检查某事件(softopen 启动, softup 升级)是否允许。
    ''' 允许返回 True；不允许返回 False，No_Use_Proc_Mode 为 noproc / endsoft / breakfunction。
    ''' 厂商主机不能访问时视为允许。
    ''' </summary>
    Public Shared Function Get_ocean_ftp_sql_http_info(ByVal EventType As String, ByRef No_Use_Proc_Mode As String) As Boolean
        Dim RetText As String = Http_Call(Ocean_Url("ocean.ashx?" & Url_Para("event", EventType) & "&" & Url_Para("softid", SOFTID) & "&" & Url_Para("ver", MyRunTimes.Mdl_加密.Get_CurSoft_Ver_Text())), Nothing)
        ' No reply counts as allowed, so a vendor outage never blocks startup or upgrade.
        If RetText Is Nothing Then
            No_Use_Proc_Mode = return_ocean_ftp_sql_http_para_no_use_proc_mode.noproc
            Return True
        End If
        Dim Allow As String = Get_Ret_Val(RetText, "allow")
        ' A reply without allow also counts as allowed, and "1" or "true" in any case allows. For
        ' example, allow=0, mode=endsoft and msg=text show the message and return False with mode
        ' endsoft.
        If Allow Is Nothing OrElse Allow = "1" OrElse Allow = "true" Then
            No_Use_Proc_Mode = return_ocean_ftp_sql_http_para_no_use_proc_mode.noproc
            Return True
        End If
        Dim Mode As String = Get_Ret_Val(RetText, "mode")
        ' Only endsoft and breakfunction are passed on as received; a missing or other mode
        ' becomes noproc, while the result stays False.
        Select Case Mode
            Case return_ocean_ftp_sql_http_para_no_use_proc_mode.endsoft, return_ocean_ftp_sql_http_para_no_use_proc_mode.breakfunction
                No_Use_Proc_Mode = Mode
            Case Else
                No_Use_Proc_Mode = return_ocean_ftp_sql_http_para_no_use_proc_mode.noproc
        End Select
        Dim Msg As String = Get_Ret_Val(RetText, "msg")
        If Msg IsNot Nothing AndAlso Msg <> "" Then MessageBox.Show(Msg, "提示")
        Return False
    End Function

    ''' <summary>
    ''' FTP 地址改变后(读取设置后)重新组合升级用的路径
    ''' </summary>
    Public Shared Sub Ftp_re_set()
        ' The derived paths are rebuilt only here, so call this after changing ftppath,
        ' VerInfoFileName or startpath. An empty ftppath gets no slash: "a/b" becomes "a/b/", but
        ' "" stays "".
        If OCEAN_ftp_ftppath <> "" AndAlso OCEAN_ftp_ftppath.EndsWith("/") = False Then OCEAN_ftp_ftppath &= "/"
        OCEAN_ftp_listupdate = OCEAN_ftp_ftppath & OCEAN_ftp_VerInfoFileName
        OCEAN_ftp_updatepath = OCEAN_ftp_startpath & "\update"
        OCEAN_ftp_LocalVerInfoFileName = OCEAN_ftp_startpath & "\" & OCEAN_ftp_VerInfoFileName
    End Sub

    ''' <summary>
    ''' 退出时上传本店的资料(门店、机器、商品数)到厂商云端；失败不提示
    ''' </summary>
    Public Shared Sub Up_data(ByVal SoftId As String)
        Dim SpNum As String = "0"
        Try
            ' If the count query fails, SpNum keeps "0" and the upload still goes out.
            SpNum = CStr(CNmain.GetOneData("select count(*) from [新商品信息]"))
        Catch ex As Exception
        End Try
        Dim Post As String = Url_Para("softid", SoftId) & "&" & Url_Para("jqbh", OC_Curr_jqbh) & "&" & Url_Para("storename", OC_Curr_StoreName) _
                             & "&" & Url_Para("gsmc", LOC_Str_gsmc) & "&" & Url_Para("spnum", SpNum)
        ' Sent as form fields; both the reply and any failure are ignored.
        Http_Call(ASHX.mdl_ashx.LOA_Str_splib, Post)
    End Sub

    ''' <summary>
    ''' 退出时从厂商云端下载资料(用户列表)；失败不提示
    ''' </summary>
    Public Shared Sub down_data(ByVal SoftId As String)
        Http_Call(ASHX.mdl_ashx.LOA_Str_userlist & "?" & Url_Para("softid", SoftId) & "&" & Url_Para("jqbh", OC_Curr_jqbh), Nothing)
    End Sub

    ''' <summary>
    ''' 从厂商云端读取支付宝收款参数(按商家支付宝帐号)；读取不到时参数保持不变
    ''' </summary>
    Public Shared Sub zfbzf_read_para(ByVal SoftId As String, ByVal Zfbzh As String)
        ' An empty account skips the network call entirely. Each key found in the reply overwrites
        ' only its own field, so a reply with appId but no pid changes only appId.
        If Zfbzh Is Nothing OrElse Zfbzh = "" Then Exit Sub
        Dim RetText As String = Http_Call(Ocean_Url("pay_para.ashx?type=zfb&" & Url_Para("softid", SoftId) & "&" & Url_Para("id", Zfbzh)), Nothing)
        If RetText Is Nothing Then Exit Sub
        Dim V As String
        V = Get_Ret_Val(RetText, "appId") : If V IsNot Nothing Then ZFB_config.Config.appId = V
        V = Get_Ret_Val(RetText, "pid") : If V IsNot Nothing Then ZFB_config.Config.pid = V
    End Sub

    ''' <summary>
    ''' 从厂商云端读取微信收款参数(按子商户号)；读取不到时参数保持不变
    ''' </summary>
    Public Shared Sub wxzf_read_para(ByVal SoftId As String, ByVal Sub_Mchid As String)
        If Sub_Mchid Is Nothing OrElse Sub_Mchid = "" Then Exit Sub
        Dim RetText As String = Http_Call(Ocean_Url("pay_para.ashx?type=wx&" & Url_Para("softid", SoftId) & "&" & Url_Para("id", Sub_Mchid)), Nothing)
        If RetText Is Nothing Then Exit Sub
        Dim V As String
        ' Key names match regardless of case, because Get_Ret_Val compares them under Option
        ' Compare Text.
        V = Get_Ret_Val(RetText, "APPID") : If V IsNot Nothing Then WxPayAPI.WxPayConfig.APPID = V
        V = Get_Ret_Val(RetText, "MCHID") : If V IsNot Nothing Then WxPayAPI.WxPayConfig.MCHID = V
        V = Get_Ret_Val(RetText, "KEY") : If V IsNot Nothing Then WxPayAPI.WxPayConfig.KEY = V
        ' Set whenever a reply arrived, even one holding none of the three keys; skipped when
        ' there was no reply.
        WxPayAPI.WxPayConfig.BODY = LOC_Str_gsmc '商品描述：顾客微信支付记录上显示的公司名称
    End Sub
End Class
