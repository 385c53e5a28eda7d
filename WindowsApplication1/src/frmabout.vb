' Shows the program's about dialog. On load it fills labels with the version text, registration
' text, application title, dog serial number and website. The link label opens that site, one
' button opens the update dialog modally, and another closes the form. Get_RetVal collects
' version, registration, company details, IP, MAC, the earliest retail and wholesale dates and
' record counts into Read_Info, then returns the MAC of the first IP-enabled adapter. Option
' Compare Text makes string comparisons here case-insensitive.
Option Compare Text

Imports System.Reflection
Imports System.IO
Imports System.Management
Imports WindowsApplication1.MyRunTimes
Imports WindowsApplication1.MyLiv
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.MyProg

Public Class frmabout
    '读取获取的信息
    Structure _Read_Info
        Dim CurVer As String
        Dim RegStr As String
        Dim Dog_Serieal_NO As String
        Dim User_info As String
        Dim MAC As String
        Dim IP As String
        Dim First_YWDJ_DateTime_LS As String
        Dim First_YWDJ_DateTime_PF As String
        Dim Num_SP As String
        Dim Num_KH As String
        Dim Num_GYS As String
    End Structure

    ''' <summary>
    ''' Filled only by Get_RetVal; a date field stays Nothing when its query returns no rows.
    ''' </summary>
    Dim Read_Info As _Read_Info

    Private Function Get_IP() As String
        Dim strIP As String
        Try
            ' Takes whatever address the resolver lists first, which may be an IPv6 one; any
            ' failure, including an empty AddressList, yields "".
            strIP = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName).AddressList(0).ToString
        Catch ex As Exception
            strIP = ""
        End Try
        Return strIP
    End Function

    '取得MAC地址
    Private Function Get_MAC() As String
        Dim strMac As String = ""
        Try
            Dim query As New ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapterConfiguration")
            For Each mo As ManagementObject In query.Get

                ' Only the first adapter with IPEnabled true is used; if none match, "" is
                ' returned without a message.
                If CBool(mo("IPEnabled")) = True Then

                    strMac = mo("MACAddress")

                    Exit For

                End If

            Next

        Catch ex As Exception

            MessageBox.Show("获取MAC取败 " & vbCrLf & ex.Message)

            strMac = ""

        End Try
        Return strMac
    End Function

    ''' <summary>
    ''' Fills Read_Info field by field, then returns a MAC; on any exception it shows a message box
    ''' and returns "", leaving later fields unset.
    ''' </summary>
    Private Function Get_RetVal() As String
        Dim rdr As OleDb.OleDbDataReader = Nothing
        Try
            Read_Info.CurVer = Mdl_加密.Get_CurSoft_Ver_Text
            Read_Info.Dog_Serieal_NO = living.DOG_Serieal_NO
            Read_Info.RegStr = Soft_Reg_Text
            '读取机器单位信息
            Read_Info.User_info = "名称:" & LOC_Str_gsmc & ",地址:" & LOC_Str_gsdz & ",电话:" & LOC_Str_gsdh & ",手机:" & LOC_Str_gssj

            If My.Application.Info.Title <> "" Then
                ApplicationTitle.Text = My.Application.Info.Title
            Else
                ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
            End If

            lbdog_serieal_no.Text = living.DOG_Serieal_NO


            Read_Info.IP = Get_IP()
            Read_Info.MAC = Get_MAC()


            '获取首次零售日期value
            If Not IsNothing(rdr) Then rdr.Close()
            ' Ascending order with top 1 gives the earliest 日期, which is stored using
            ' OC_format_DateTime.
            CNmain.RunSql("select top 1 日期 from 零售总表 order by 日期 ", rdr)
            If rdr.HasRows Then
                rdr.Read()
                Read_Info.First_YWDJ_DateTime_LS = Format(rdr.Item("日期"), OC_format_DateTime)
            End If

            If Not IsNothing(rdr) Then rdr.Close()
            CNmain.RunSql("select top 1 日期 from 批发总表 order by 日期 ", rdr)
            If rdr.HasRows Then
                rdr.Read()
                Read_Info.First_YWDJ_DateTime_PF = Format(rdr.Item("日期"), OC_format_DateTime)
            End If

            If Not IsNothing(rdr) Then rdr.Close()
            ' count() always returns one row, even on an empty table, so this stores "0" there; it
            ' counts only non-null 商品编号 values.
            CNmain.RunSql("select count(商品编号) as hjnum  from 新商品信息  ", rdr)
            If rdr.HasRows Then
                rdr.Read()
                Read_Info.Num_SP = rdr.Item("hjnum").ToString
            End If

            If Not IsNothing(rdr) Then rdr.Close()
            CNmain.RunSql("select count(客户) as hjnum  from 客户信息  ", rdr)
            If rdr.HasRows Then
                rdr.Read()
                Read_Info.Num_KH = rdr.Item("hjnum").ToString
            End If

            If Not IsNothing(rdr) Then rdr.Close()
            CNmain.RunSql("select count(供应商) as hjnum  from 供应商信息  ", rdr)
            If rdr.HasRows Then
                rdr.Read()
                Read_Info.Num_GYS = rdr.Item("hjnum").ToString
            End If

            If Not IsNothing(rdr) Then rdr.Close()

            ' Repeats the Get_MAC lookup, so the return value matches Read_Info.MAC unless the
            ' adapters change between calls.
            Dim query As New ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapterConfiguration")

            For Each mo As ManagementObject In query.Get

                If CBool(mo("IPEnabled")) = True Then

                    Return mo("MACAddress")

                End If

            Next

        Catch ex As Exception

            MessageBox.Show("获取MAC取败 " & vbCrLf & ex.Message)
            Return ""

        Finally

            ' Runs on every exit, including the early Return of the MAC, so the last reader is
            ' always closed.
            If Not IsNothing(rdr) Then rdr.Close()

        End Try

        ' Reached only when no adapter is IP-enabled.
        Return ""
    End Function

    Private Sub frmabout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lbver.Text = Get_CurSoft_Ver_Text()
        lbreg.Text = Soft_Reg_Text
        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        lbdog_serieal_no.Text = living.DOG_Serieal_NO

        ' The same OCEAN_http_url is what lbhttp_Click opens.
        lbhttp.Text = "网址:" & OCEAN_http_url

    End Sub
    Private Sub lbhttp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbhttp.Click
        System.Diagnostics.Process.Start("http://" & OCEAN_http_url)
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    Private Sub btnsoft_update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsoft_update.Click
        ' Using disposes the update form once its modal dialog closes.
        Using frm As New FrmSet_SoftUpdate
            frm.ShowDialog()
        End Using
    End Sub

    Public Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
    End Sub
End Class
