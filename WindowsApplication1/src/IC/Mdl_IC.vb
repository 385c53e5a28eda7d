' Drives a serial IC card reader and 4442 memory cards through Class_IC and Class_IC4442 calls,
' each of which returns 0 on success. IC_Link opens the port set by LOC_Int_IC_Port and
' LOC_Int_IC_baud and hands back the device handle through icdev. The other functions take that
' handle, and IC_close releases it. IC_Read returns the configured card range as a hex string,
' IC_Check_Pass presents a 3-byte password given as 6 hex digits, and IC_Write stores 16 bytes
' given as 32 hex digits. Failures return False, with the text in ErrMsg or a message box.
Option Compare Text

#Region "这是什么，WindowsApplication1.IC.Mdl_IC"
'这是模块，WindowsApplication1.IC.Mdl_IC
'-veriable----------------------------------------------------

'-function-----------------------------------------------------

#End Region

Imports System.Text

Namespace IC
Module Mdl_IC

    ''' <summary>
    ''' A positive ic_init result means the port opened. Zero or negative is reported as a port
    ''' failure. The status and version reads serve only as a connectivity check, and the version
    ''' bytes are not returned. On those failures icdev still holds the opened handle.
    ''' </summary>
    Public Function IC_Link(ByRef icdev As Integer, ByRef ErrMsg As String) As Boolean
        Dim state As Short
        Dim retcode As Short
        Dim Data As Byte()
        Try
            ' The ReDim bound is the upper index, so Data has indices 0 to 30, enough for the 18
            ' version bytes requested below.
            ReDim Data(30)
            retcode = 0
            For i = 0 To 29
                Data(i) = 0
            Next
            icdev = Class_IC.ic_init(LOC_Int_IC_Port, LOC_Int_IC_baud)
            If (icdev > 0) Then
                retcode = Class_IC.get_status(icdev, state)
                If (retcode <> 0) Then
                    ErrMsg = "获取设备状态失败！"
                    IC_Link = False
                    Exit Function
                End If
                retcode = Class_IC.srd_ver(icdev, 18, Data)
                If (retcode <> 0) Then
                    ErrMsg = "读取硬件版本号失败！"
                    IC_Link = False
                    Exit Function
                End If
                IC_Link = True
            Else
                ErrMsg = "打开串口失败！"
                IC_Link = False
            End If

        Catch ex As Exception
            ErrMsg = "连接失败！" & vbCrLf & ex.Message
            IC_Link = False
        End Try
    End Function

    Public Function IC_close(ByVal icdev As Integer) As Boolean
        Try
            Dim retcode As Short
            retcode = Class_IC.ic_exit(icdev)
            If (retcode = 0) Then
                IC_close = True
            Else
                IC_close = False
            End If
        Catch ex As Exception
            MessageBox.Show("关闭连接失败！" & vbCrLf & ex.Message)
            IC_close = False
        End Try
    End Function

    Public Function IC_Read(ByVal icdev As Integer, ByRef Ret_Info As String) As Boolean
        Try
            Dim DataA As Byte()
            Dim DataH As Byte()
            Dim retcode As Short
            ' DataA gets Len + 1 bytes and DataH gets 2 * Len + 1, but only the first Len * 2
            ' bytes of DataH are decoded below.
            ReDim DataA(LOC_Int_IC_Data_Len)
            ReDim DataH(LOC_Int_IC_Data_Len * 2)
            For i = 0 To LOC_Int_IC_Data_Len - 1
                DataA(i) = 0
            Next
            For i = 0 To LOC_Int_IC_Data_Len * 2 - 1
                DataH(i) = 0
            Next

            ' Reads LOC_Int_IC_Data_Len bytes starting at LOC_Int_IC_Data_Start. A nonzero code
            ' returns False with an empty string and shows no message.
            retcode = Class_IC4442.srd_4442(icdev, CShort(LOC_Int_IC_Data_Start), CShort(LOC_Int_IC_Data_Len), DataA)
            If (retcode <> 0) Then
                Ret_Info = ""
                IC_Read = False
                Exit Function
            End If

            Class_IC.hex_asc(DataA, DataH, CShort(LOC_Int_IC_Data_Len))
            ' Each card byte becomes two hex characters, so with Len = 16 the result is a
            ' 32-character string.
            Ret_Info = Encoding.ASCII.GetString(DataH, 0, LOC_Int_IC_Data_Len * 2)
            IC_Read = True

        Catch ex As Exception
            Ret_Info = ""
            MessageBox.Show("读卡信息错误！" & vbCrLf & ex.Message)
            IC_Read = False
        End Try
    End Function

    Public Function IC_Check_Pass(ByVal icdev As Integer, ByVal IC_Pass As String, ByRef ErrMsg As String) As Boolean
        Try

            Dim IC_Hex_Pass As Byte()
            Dim IC_HexA_Pass As Byte()
            Dim loopi As Integer
            ReDim IC_Hex_Pass(7)
            ReDim IC_HexA_Pass(4)
            For loopi = 0 To 6
                IC_Hex_Pass(loopi) = 0
            Next
            For loopi = 0 To 3
                IC_HexA_Pass(loopi) = 0
            Next

            Dim retcode As Short
            Dim ret As Boolean
            ErrMsg = ""
            Dim DataS As String = ""
            DataS = IC_Pass
            Dim icPassLen As Integer
            icPassLen = 0
            icPassLen = IC_Pass.Length
            ' The password must be exactly 6 characters, which is 3 bytes written as two hex
            ' digits each, e.g. "FFFFFF".
            If icPassLen <> 6 Then
                ErrMsg = "请正确输入密码，密码长度必须为3字节！"
                IC_Check_Pass = False
                Exit Function
            End If
            ' Other characters must be digits. A letter outside A-F, in either case, ends the loop early.
            For loopi = 0 To icPassLen - 1
                ret = Char.IsLetter(DataS(loopi))
                If ret = True Then
                    If Char.IsLower(DataS(loopi)) Then
                        If DataS(loopi) < "a" Then Exit For
                        If DataS(loopi) > "f" Then Exit For
                    Else
                        If DataS(loopi) < "A" Then Exit For
                        If DataS(loopi) > "F" Then Exit For
                    End If
                ElseIf DataS(loopi) < "0"c OrElse DataS(loopi) > "9"c Then
                    Exit For
                End If
            Next


            ' A For variable ends one past its last value when the loop completes, while Exit For
            ' leaves it at the offending index. For example, "12G456" stops at index 2, and 2 <> 6
            ' rejects it.
            ret = (loopi <> icPassLen)
            If ret = True Then
                ErrMsg = "密码必须为十六进制数！"
                IC_Check_Pass = False
                Exit Function
            End If
            ' The six ASCII codes are packed by asc_hex into 3 bytes, and csc_4442 presents those
            ' bytes to the card. A nonzero code means the card rejected the password.
            IC_Hex_Pass = Encoding.ASCII.GetBytes(DataS)
            Class_IC.asc_hex(IC_Hex_Pass, IC_HexA_Pass, 3)
            retcode = Class_IC4442.csc_4442(icdev, 3, IC_HexA_Pass)
            ret = (retcode <> 0)
            If ret = True Then
                ErrMsg = "密码校验失败！"
                IC_Check_Pass = False
                Exit Function
            End If
            IC_Check_Pass = True


        Catch ex As Exception
            MessageBox.Show("密码校验失败！" & vbCrLf & ex.Message)
            IC_Check_Pass = False
        End Try
    End Function

    ''' <summary>
    ''' Unlike IC_Read, this function uses a fixed address (&amp;H40, i.e. 64) and a fixed length of
    ''' 16 bytes, not the LOC_Int_IC_Data settings. The hex check is the same completion test as in
    ''' IC_Check_Pass, so a "g" at index 5 leaves loopi at 5, not 32.
    ''' </summary>
    Public Function IC_Write(ByVal icdev As Integer, ByVal Write_Str As String, ByRef ErrMsg As String) As Boolean
        Try
            Dim DataS As Byte()
            Dim DataH As Byte()
            ReDim DataS(16)
            ReDim DataH(32)
            Dim loopi As Integer
            For loopi = 0 To 15
                DataS(loopi) = 0
            Next
            For loopi = 0 To 31
                DataH(loopi) = 0
            Next
            Dim DataStr As String = ""
            Dim RetCode As Short
            Dim ret As Boolean

            ' A Write_Str of Nothing throws here and ends in the Catch's message box.
            If Not (Write_Str.Length = 32) Then
                ErrMsg = "请正确输入数据，数据长度必须为16字节！"
                IC_Write = False
                Exit Function
            End If
            DataStr = Write_Str
            For loopi = 0 To DataStr.Length - 1
                ret = Char.IsLetter(DataStr(loopi))
                If ret = True Then
                    If Char.IsLower(DataStr(loopi)) Then
                        If DataStr(loopi) < "a" Then Exit For
                        If DataStr(loopi) > "f" Then Exit For
                    Else
                        If DataStr(loopi) < "A" Then Exit For
                        If DataStr(loopi) > "F" Then Exit For
                    End If
                ElseIf DataStr(loopi) < "0"c OrElse DataStr(loopi) > "9"c Then
                    Exit For
                End If
            Next
            ret = (loopi <> DataStr.Length)
            If ret = True Then
                ErrMsg = "数据必须为十六进制数！"
                IC_Write = False
                Exit Function
            End If

            DataH = Encoding.ASCII.GetBytes(DataStr)
            Class_IC.asc_hex(DataH, DataS, 16)
            RetCode = Class_IC4442.swr_4442(icdev, &H40, 16, DataS)
            ret = (RetCode <> 0)
            If ret = True Then
                ErrMsg = "写数据失败！"
                IC_Write = False
                Exit Function
            End If

            ' On success ErrMsg still carries text, so callers must test the return value rather
            ' than check whether ErrMsg is empty.
            ErrMsg = "写数据成功！"
            IC_Write = True
            Exit Function
        Catch ex As Exception
            MessageBox.Show("写数据失败！" & vbCrLf & ex.Message)
            IC_Write = False
        End Try
    End Function
End Module
End Namespace
