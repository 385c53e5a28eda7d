' Loads and saves product data for the rest of the program: SP_Init fills a product record with
' default values, Get_All_Spbh_Ys_Cm_Kcsl_From_Spbh fills the public Spbh_Ys_Cm_Kcsl array with
' per-color, per-size stock rows, and the picture methods read or replace the image stored for a
' product number in the 新商品图片 table. Queries run through CNmain.RunSql into an OleDbDataReader
' that each method closes in its Finally block, while the writers open their own OleDbConnection
' from CNmain.ConnString. Errors raised inside each Try block are shown in a message box and
' become a False or Nothing result instead of propagating. Option Compare Text makes every string
' comparison here case-insensitive, including the Select Case on LOC_Str_DbType.
Option Compare Text

Partial Public Class Class_SP
    ''' <summary>
    ''' Rebuilt from the start by Get_All_Spbh_Ys_Cm_Kcsl_From_Spbh on each call, so it only ever
    ''' holds the most recent stock query.
    ''' </summary>
    Dim SqlStr As String = ""
    Dim Dt As New DataTable
    Public SpDefault As _SP

    Public Spxx As _SP
    Private Spxx_From_In_Struct() As _SP
    Public Dj_Copyinfo() As _CopyDj
    Public Zjm() As _Zjm
    Public Pfdj() As _Pfdj
    Public Jhdj() As _Jhdj
    Public KcTable() As _KcTable
    Public Storenamejg() As _Ckjg
    Public Hyzk() As _Hyzk
    Public Kcdtb As _Kcdtb
    Public Kcdtb_Arr() As _Kcdtb

    ''' <summary>
    ''' Result of Get_All_Spbh_Ys_Cm_Kcsl_From_Spbh: one entry per returned row in color-then-size
    ''' order, or Nothing when the product number is empty or no row matches, so callers must test
    ''' for Nothing before using UBound.
    ''' </summary>
    Public Spbh_Ys_Cm_Kcsl() As _Spbh_Ys_Cm_Kcsl


#Region "保留商品默认零售售价"
    ''' <summary>
    ''' 设置商品的默认属性
    ''' </summary>
    Public Sub SP_Init(ByRef spxx As _SP)
        '设置商品的默认属性，可以在此直接修改默认值
        spxx.Spbh = ""
        ' Because the record is passed ByRef, these assignments change the caller's own variable
        ' rather than a local copy.
        spxx.Txm = ""
        spxx.Spmc = ""
        spxx.Spmc_Py = ""
        spxx.Hjh = ""
        spxx.Lb = ""
        spxx.Cd = ""
        spxx.Pp = ""
        spxx.SPjj = ""
        spxx.Pic_Path_Filename = ""
        ' The unit defaults to 件 and Lszk to 1, while every other numeric field starts at 0;
        ' Jfsp_Flag is the only flag that starts True.
        spxx.Dw = "件"
        spxx.Lsj = 0
        spxx.Lszk = 1
        spxx.ZdLszk = 0
        spxx.Pfj = 0
        spxx.Jhj = 0
        spxx.Zhjhj = 0
        spxx.Hyj = 0
        spxx.Cbj = 0
        spxx.Kcsl = 0
        spxx.KcXx = 0
        spxx.KcSx = 0
        spxx.Jj = ""
        spxx.Dpj = 0
        spxx.Fdsp_Flag = False
        spxx.Fdl = 0
        spxx.Jfsp_Flag = True
        spxx.TotalJhSL = 0
        spxx.TotalSaleSL = 0
        spxx.Zhjhsj = ""
        spxx.Zhsalesj = ""
        spxx.Zhchgsj = ""
        spxx.Creatsj = ""
        spxx.Use_Flag = False
        spxx.Del_Flag = False
        spxx.Stop_Flag = False
        spxx.Tjsp_Flag = False
        spxx.Qtsx = ""
    End Sub

#End Region

#Region "读取商品的颜色尺码库存"
    Public Function Get_All_Spbh_Ys_Cm_Kcsl_From_Spbh(ByVal spbh As String, ByVal ck As String, ByVal Ret_Zero_Flag As Boolean) As Boolean
        ' Cleared before anything else, so an empty product number, an empty result or an early
        ' error leave the array as Nothing instead of holding the previous product's rows.
        Spbh_Ys_Cm_Kcsl = Nothing '先清空商品信息 
        Dim Rs As OleDb.OleDbDataReader = Nothing '查询得到的记录集
        Dim n As Integer '数组下标
        Try
            If spbh = "" Then Return True
            SqlStr = "select 商品编号,颜色,尺码,数量 from [spyscmb] where [商品编号]='" & spbh.Replace("'", "''") & "'"
            ' Empty, 所有仓库 and 仓库合计 all mean no warehouse filter, so rows from every warehouse come
            ' back as separate entries; the query does not add them up per color and size.
            If ck <> "" And ck <> "所有仓库" And ck <> "仓库合计" Then
                SqlStr = SqlStr & " and 仓库='" & ck.Replace("'", "''") & "'"
            End If
            ' With Ret_Zero_Flag False, rows whose quantity is zero are dropped.
            If Ret_Zero_Flag = False Then SqlStr = SqlStr & "  and 数量<>0"
            SqlStr = SqlStr & " order by 颜色,尺码"
            CNmain.RunSql(SqlStr.ToString, Rs)
            n = -1
            ' When nothing matches, n stays -1 and the array stays Nothing; this still counts as
            ' success.
            If Not Rs.HasRows Then Return True
            While Rs.Read()
                n = n + 1
                ' ReDim Preserve grows the array by one per row and keeps earlier entries; three
                ' rows give n = 0, 1, 2 and an array of length 3.
                ReDim Preserve Spbh_Ys_Cm_Kcsl(n) '一直变数组的大小
                ' Ck comes from the argument, not from a column, so with 所有仓库 every entry carries
                ' that label.
                Spbh_Ys_Cm_Kcsl(n).Ck = ck
                Spbh_Ys_Cm_Kcsl(n).Spbh = Rs("商品编号").ToString
                Spbh_Ys_Cm_Kcsl(n).Ys = Rs("颜色").ToString
                Spbh_Ys_Cm_Kcsl(n).Cm = Rs("尺码").ToString
                ' A null quantity makes CDec throw, which lands in the Catch and returns False
                ' with the rows read so far still in the array.
                Spbh_Ys_Cm_Kcsl(n).Kcsl = CDec(Rs("数量"))
            End While
            Return True
        Catch ex As Exception
            MsgBox("读取商品的颜色尺码库存数出错！" & vbCrLf & vbCrLf & ex.Message, 16)
            Return False
        Finally
            If Not IsNothing(Rs) Then Rs.Close()
        End Try
    End Function
#End Region

#Region "商品图片"

    ''' <summary>
    ''' 读取商品图片到byte数组
    ''' </summary>
    Public Function SP_Read_Pic_To_Byte(ByVal Spbh As String) As Byte()
        Dim Rs As OleDb.OleDbDataReader = Nothing
        If Spbh = "" Then Return Nothing
        Try
            ' Only the first matching row is read; no row returns Nothing, and a null 图片 value
            ' fails the conversion to Byte() and is reported through the Catch.
            CNmain.RunSql("select * from [新商品图片] where [商品编号]='" & Spbh.Replace("'", "''") & "'", Rs)
            If Not Rs.HasRows Then
                Return Nothing
            End If
            Rs.Read()
            Dim ImageBytes() As Byte = Rs("图片") '以byte[]类型从数据库中获取图片
            Return ImageBytes
        Catch ex As Exception
            MessageBox.Show("读取商品图片失败！" + vbCrLf + ex.Message)
            Return Nothing
        Finally
            If Not IsNothing(Rs) Then Rs.Close()
        End Try
    End Function
    ''' <summary>
    ''' 读取商品图片到stream
    ''' </summary>
    Public Function SP_Read_Pic_To_memoryStream(ByVal Spbh As String) As System.IO.MemoryStream
        Dim Rs As OleDb.OleDbDataReader = Nothing
        If Spbh = "" Then Return Nothing
        Try
            CNmain.RunSql("select * from [新商品图片] where [商品编号]='" & Spbh.Replace("'", "''") & "'", Rs)
            If Not Rs.HasRows Then
                Return Nothing
            End If
            Rs.Read()
            Dim ImageBytes() As Byte = Rs("图片") '以byte[]类型从数据库中获取图片
            ' The stream wraps the byte array and belongs to the caller, who has to dispose it.
            Dim ms As New System.IO.MemoryStream(ImageBytes)
            Return ms
        Catch ex As Exception
            MessageBox.Show("读取商品图片失败！" + vbCrLf + ex.Message)
            Return Nothing
        Finally
            If Not IsNothing(Rs) Then Rs.Close()
        End Try
    End Function


    ''' <summary>
    ''' 读取商品图片到pictureBox
    ''' </summary>
    Public Function SP_Read_Pic(ByVal Spbh As String, ByRef Pic As PictureBox) As Boolean
        Dim Rs As OleDb.OleDbDataReader = Nothing
        ' Cleared up front so an empty product number, a missing row or an error leaves the box
        ' empty instead of showing the previous product's picture.
        Pic.Image = Nothing
        If Spbh = "" Then Return False
        Try
            CNmain.RunSql("select * from [新商品图片] where [商品编号]='" & Spbh.Replace("'", "''") & "'", Rs)
            If Not Rs.HasRows Then
                Return False
            End If
            Rs.Read()
            Dim ImageBytes() As Byte = Rs("图片") '以byte[]类型从数据库中获取图片
            Dim ms As New System.IO.MemoryStream(ImageBytes)
            ' A Bitmap built from a stream needs that stream for its whole life, so the image is
            ' copied into a new Bitmap; the copy lets both the temporary bitmap and the stream be
            ' released here.
            Using TmpBmp As New System.Drawing.Bitmap(ms)
                Pic.Image = New System.Drawing.Bitmap(TmpBmp)
            End Using
            ms.Dispose()
            Return True
        Catch ex As Exception
            MessageBox.Show("读取商品图片失败！" + vbCrLf + ex.Message)
            Return False
        Finally
            If Not IsNothing(Rs) Then Rs.Close()
        End Try
    End Function
    ''' <summary>
    ''' 写入商品图片到数据库
    ''' </summary>
    ''' <param name="Pic_Path_FileName">默认用小一点的</param>
    Public Function SP_Write_Pic(ByVal Cpbh As String, ByVal Pic_Path_FileName As String) As Boolean
        If Cpbh = "" Then Return False
        Dim fs As IO.FileStream = Nothing
        Dim sr As IO.StreamReader = Nothing
        Dim Cmd As New OleDb.OleDbCommand
        Dim Cn As New OleDb.OleDbConnection(CNmain.ConnString)
        Dim Rs As OleDb.OleDbDataReader = Nothing
        Try
            If Not IO.File.Exists(Pic_Path_FileName) Then
                Return False
            End If
            ' The whole file is read into an array sized from its length, so a 50000-byte file
            ' gives ImageBytes(0 To 49999).
            fs = New IO.FileStream(Pic_Path_FileName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
            sr = New IO.StreamReader(fs)
            Dim ImageBytes(fs.Length - 1) As Byte '图片的字节数组  
            fs.Read(ImageBytes, 0, CType(fs.Length, Integer))

            Cn.Open()

            '删掉原有图片信息
            Cmd = New OleDb.OleDbCommand
            Cmd.Connection = Cn
            Cmd.CommandType = CommandType.Text
            ' Access needs the DELETE * FROM form while other engines take DELETE FROM, so the
            ' asterisk is added only when LOC_Str_DbType reads access in any letter case; removing
            ' the old row first keeps one picture per product number from this method.
            Cmd.CommandText = "delete  " & IIf(LOC_Str_DbType.ToUpper = "access".ToUpper, "*", "") & " from [新商品图片] where [商品编号]='" & Cpbh.Replace("'", "''") & "'"
            Cmd.ExecuteNonQuery()
            Cmd = Nothing

            Cmd = New OleDb.OleDbCommand
            Cmd.Connection = Cn
            Cmd.CommandType = CommandType.Text
            ' OleDb binds parameters by position, not by name, so both branches must add the
            ' product number before the image bytes to match the column order in the INSERT.
            Select Case LOC_Str_DbType
                Case "access"
                    Cmd.CommandText = "INSERT INTO 新商品图片 (商品编号,图片) VALUES (@spbh,@img)"
                    Cmd.Parameters.Add("@spbh", OleDb.OleDbType.VarChar).Value = Cpbh
                    Cmd.Parameters.Add("@img", OleDb.OleDbType.Binary).Value = ImageBytes
                Case Else
                    Cmd.CommandText = "INSERT INTO 新商品图片 (商品编号,图片) VALUES (?,?)"
                    Cmd.Parameters.Add("?", OleDb.OleDbType.VarChar).Value = Cpbh
                    Cmd.Parameters.Add("?", OleDb.OleDbType.Binary).Value = ImageBytes
            End Select
            Cmd.ExecuteNonQuery()
            Cmd = Nothing

            Return True
        Catch ex As Exception
            MessageBox.Show("保存商品图片失败！" + vbCrLf + ex.Message)
            Return False
        Finally
            If Not IsNothing(Rs) Then Rs.Close()
            ' Connection, reader and file handles are released on every path, including the early
            ' return when the file does not exist.
            If Cn.State = ConnectionState.Open Then Cn.Close()
            Cn.Close()
            If Not IsNothing(sr) Then
                sr.Close()
                sr = Nothing
            End If
            If Not IsNothing(fs) Then
                fs.Close()
                fs = Nothing
            End If

        End Try
    End Function
    Public Function SP_Write_Pic_old(ByVal Spbh As String, ByVal Pic_Path_FileName As String) As Boolean
        If Spbh = "" Then Return False
        Dim Cmd As New OleDb.OleDbCommand
        Dim Cn As New OleDb.OleDbConnection(CNmain.ConnString)
        Dim Rs As OleDb.OleDbDataReader = Nothing
        Dim fs As IO.FileStream = Nothing
        Dim sr As IO.StreamReader = Nothing
        Try
            ' Here the stored picture is deleted before the file is checked, so a missing file
            ' still removes it and then returns False.
            CNmain.RunSql("delete * from [新商品图片] where [商品编号]='" & Spbh.Replace("'", "''") & "'")
            If Not IO.File.Exists(Pic_Path_FileName) Then
                Return False
            End If
            fs = New IO.FileStream(Pic_Path_FileName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
            sr = New IO.StreamReader(fs)
            Dim ImageByte(fs.Length - 1) As Byte '图片的字节数组  
            fs.Read(ImageByte, 0, CType(fs.Length, Integer))

            ' Only the insert uses this separate connection; the delete above went through CNmain.
            Cn.Open()
            Cmd.Connection = Cn
            Cmd.CommandType = CommandType.Text
            Select Case LOC_Str_DbType
                Case "access"
                    Cmd.CommandText = "INSERT INTO 新商品图片 (商品编号,图片) VALUES (@spbh,@img)"
                    Cmd.Parameters.Add("@spbh", OleDb.OleDbType.VarChar).Value = Spbh
                    Cmd.Parameters.Add("@img", OleDb.OleDbType.Binary).Value = ImageByte
                Case Else
                    Cmd.CommandText = "INSERT INTO 新商品图片 (商品编号,图片) VALUES (?,?)"
                    Cmd.Parameters.Add("?", OleDb.OleDbType.VarChar).Value = Spbh
                    Cmd.Parameters.Add("?", OleDb.OleDbType.Binary).Value = ImageByte
            End Select

            Cmd.ExecuteNonQuery()
            Cmd = Nothing
            Cn.Close()
            fs.Close()
            Return True
        Catch ex As Exception
            MessageBox.Show("保存商品图片失败！" + vbCrLf + ex.Message)
            Return False
        Finally
            If Not IsNothing(Rs) Then Rs.Close()
            If Cn.State = ConnectionState.Open Then Cn.Close()
            If Not IsNothing(sr) Then sr.Close()
            If Not IsNothing(fs) Then fs.Close()
        End Try
    End Function
#End Region
End Class
