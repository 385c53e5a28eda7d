Option Compare Text
Imports System.IO
Imports System.IO.Ports

Namespace MyDevice
    ''' <summary>
    ''' 钱箱与客户显示屏(客显)。指令按设置中的端口发出:
    ''' 环境变量 FZSALE_DEVICE_DIR 给出一个目录时，发往某端口的字节追加写入该目录下以端口命名的文件(设备替身)；
    ''' 否则 Com 端口用串口发送，其它端口(LPT/USB/接小票打印机)无法直接写入，不发送。
    ''' </summary>
    Module Mdl_硬件接口

        ''' <summary>
        ''' Shared by Pd_Disp through Write_Port with Keep_Open True. It is created on first use or
        ''' when the display port name changes, and Pd_close disposes it and sets it back to
        ''' Nothing.
        ''' </summary>
        Private Pd_Port As SerialPort = Nothing '客显串口(打开后保持，Pd_close关闭)

        ''' <summary>
        ''' 打开钱箱。端口、指令为空时取设置中的开箱端口、开箱指令
        ''' </summary>
        Public Sub OPEN_CASH(ByVal Port As String, ByVal Open_Command As String)
            ' Empty arguments fall back to the settings. If the port is still empty after that,
            ' nothing is sent and no message is shown.
            If Port = "" Then Port = LOC_Str_kxdk
            If Open_Command = "" Then Open_Command = LOC_Str_kxzl
            If Port = "" Then Exit Sub
            Dim Bytes() As Byte
            Dim Cmd_No As String = "0"
            ' A command such as "指令2..." selects by its third character, here "2". Any other text,
            ' or "指令" alone, leaves "0", so the port decides.
            If Open_Command.StartsWith("指令") AndAlso Open_Command.Length > 2 Then Cmd_No = Open_Command.Substring(2, 1)
            If Cmd_No = "0" Then '根据端口自动检测
                ' For example, "COM3" gives 4, "USB" gives 5, which falls to Case Else, and any
                ' other name, such as "LPT1", gives 1.
                If Port.ToUpper.StartsWith("COM") Then
                    Cmd_No = "4"
                ElseIf Port.ToUpper = "USB" Then
                    Cmd_No = "5"
                Else
                    Cmd_No = "1"
                End If
            End If
            Select Case Cmd_No
                Case "1" '接POS小票打印机: ESC p 0 25 250
                    Bytes = New Byte() {27, 112, 0, 25, 250}
                Case "2" '接POS小票打印机: ESC p 0 60 255
                    Bytes = New Byte() {27, 112, 0, 60, 255}
                Case "3" '钱箱驱动卡
                    Bytes = New Byte() {27, 112, 48, 55, 121}
                Case "4" '串口钱箱
                    Bytes = New Byte() {27, 112, 0, 48, 255}
                Case Else '钱箱接USB端口打印机: DLE DC4 1 0 1
                    Bytes = New Byte() {16, 20, 1, 0, 1}
            End Select
            Try
                ' Keep_Open False opens and closes a serial port for this one write. A non-COM
                ' port sends nothing unless the device directory is set, and any exception is
                ' shown to the user.
                Write_Port(Port, Bytes, False)
            Catch ex As Exception
                MessageBox.Show("打开钱箱失败！" & vbCrLf & ex.Message, "提示")
            End Try
        End Sub

        ''' <summary>
        ''' 客显显示。Disp_Type:"商品"(显示单价或累计金额，按客显显示方式)、"总计"、"收款"、"找零"
        ''' </summary>
        Public Sub Pd_Disp(ByVal Disp_Type As String, ByVal Spmc As String, ByVal Dj As Decimal, ByVal Hjje As Decimal, ByVal Zlje As Decimal)
            If LOC_Int_pd_use = 0 Then Exit Sub
            If LOC_Str_pd_port = "" Then Exit Sub
            Dim Disp_Val As Decimal
            Dim Lamp As Byte
            Select Case Disp_Type
                Case "商品"
                    ' In 商品 mode the setting chooses between the running total (lamp 2, as for 总计)
                    ' and the unit price (lamp 1).
                    If LOC_Str_pd_dispmode = "零售时显示商品的累计金额" Then
                        Disp_Val = Hjje : Lamp = Asc("2")
                    Else
                        Disp_Val = Dj : Lamp = Asc("1")
                    End If
                Case "总计"
                    Disp_Val = Hjje : Lamp = Asc("2")
                Case "收款"
                    Disp_Val = Hjje : Lamp = Asc("3")
                Case "找零"
                    Disp_Val = Zlje : Lamp = Asc("4")
                Case Else
                    Disp_Val = 0 : Lamp = Asc("0")
            End Select

            Dim Buf As New List(Of Byte)
            Buf.AddRange(New Byte() {27, 64}) 'ESC @ 初始化
            ' The Chinese display gets a text line instead of lamp and digit commands. For
            ' example, 商品 with Spmc "衬衫" and Dj 12.5 sends "商品:衬衫 12.50", encoded by
            ' Get_Gbk_Bytes.
            If LOC_Str_pd_type = "单行20位[中文]" Then
                '中文客显：清屏后显示文字行
                Dim Line As String = Disp_Type & ":" & IIf(Disp_Type = "商品" AndAlso Spmc <> "", Spmc & " ", "") & Disp_Val.ToString("0.00")
                Buf.Add(12) 'FF 清屏
                Buf.AddRange(Get_Gbk_Bytes(Line))
                Buf.Add(13)
            Else
                Dim Width As Integer = IIf(LOC_Str_pd_type = "单行8位", 8, 11)
                Dim Num As String = Disp_Val.ToString("0.00")
                ' Only the rightmost Width+1 characters are kept. With width 8, 1234567.89 becomes
                ' "234567.89", which drops the highest digit.
                If Num.Length > Width + 1 Then Num = Num.Substring(Num.Length - Width - 1) '小数点不占位
                Buf.AddRange(New Byte() {27, 115, Lamp}) 'ESC s n 指示灯:1单价 2总计 3收款 4找零
                Buf.AddRange(New Byte() {27, 81, 65})   'ESC Q A 显示数字
                Buf.AddRange(System.Text.Encoding.ASCII.GetBytes(Num))
                Buf.Add(13)
            End If
            Try
                ' Unlike in OPEN_CASH, failures are swallowed here, and the serial port is left
                ' open for the next call.
                Write_Port(LOC_Str_pd_port, Buf.ToArray, True)
            Catch ex As Exception
                '客显失败不影响零售
            End Try
        End Sub

        ''' <summary>
        ''' 关闭客显的串口
        ''' </summary>
        Public Sub Pd_close()
            Try
                If Not IsNothing(Pd_Port) Then
                    If Pd_Port.IsOpen Then Pd_Port.Close()
                    Pd_Port.Dispose()
                End If
            Catch ex As Exception
            Finally
                ' This is set in Finally, so even a failed Close makes Write_Port build a new port
                ' next time.
                Pd_Port = Nothing
            End Try
        End Sub

        Private Function Get_Gbk_Bytes(ByVal S As String) As Byte()
            Try
                ' Code page 936 is GBK. If that encoding can't be obtained, UTF-8 bytes are sent
                ' instead.
                Return System.Text.Encoding.GetEncoding(936).GetBytes(S)
            Catch ex As Exception
                Return System.Text.Encoding.UTF8.GetBytes(S)
            End Try
        End Function

        ''' <summary>
        ''' 把字节发往端口。Keep_Open:串口保持打开(客显)
        ''' </summary>
        Private Sub Write_Port(ByVal Port As String, ByVal Bytes() As Byte, ByVal Keep_Open As Boolean)
            ' The variable is read on every call, so setting or clearing it takes effect without a
            ' restart.
            Dim Dev_Dir As String = Environment.GetEnvironmentVariable("FZSALE_DEVICE_DIR")
            If Not String.IsNullOrEmpty(Dev_Dir) Then
                Directory.CreateDirectory(Dev_Dir)
                ' Characters not allowed in file names are replaced by "_", so any port text
                ' yields a file name. Bytes are appended, so the file keeps every command sent to
                ' that port, in order.
                Dim Fn As String = Port
                For Each c As Char In Path.GetInvalidFileNameChars()
                    Fn = Fn.Replace(c, "_"c)
                Next
                Using fs As New FileStream(Path.Combine(Dev_Dir, Fn), FileMode.Append, FileAccess.Write)
                    fs.Write(Bytes, 0, Bytes.Length)
                End Using
                Exit Sub
            End If
            ' Without the device directory, only names starting with COM are written, and case is
            ' ignored.
            If Not Port.ToUpper.StartsWith("COM") Then Exit Sub
            If Keep_Open Then
                ' A port is reused only if its name matches, ignoring case. Otherwise the old one
                ' is closed first, so Pd_Port holds one port at a time. Every port is opened at
                ' 9600 baud, no parity, 8 data bits and one stop bit.
                If IsNothing(Pd_Port) OrElse Pd_Port.PortName.ToUpper <> Port.ToUpper Then
                    Pd_close()
                    Pd_Port = New SerialPort(Port.ToUpper, 9600, Parity.None, 8, StopBits.One)
                End If
                If Not Pd_Port.IsOpen Then Pd_Port.Open()
                Pd_Port.Write(Bytes, 0, Bytes.Length)
            Else
                Using Sp As New SerialPort(Port.ToUpper, 9600, Parity.None, 8, StopBits.One)
                    Sp.Open()
                    Sp.Write(Bytes, 0, Bytes.Length)
                    Sp.Close()
                End Using
            End If
        End Sub

    End Module
End Namespace
