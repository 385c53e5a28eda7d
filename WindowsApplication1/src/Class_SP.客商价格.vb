' Looks up product data from an OLE DB database: remembered customer and supplier prices and
' quantities, supplier name lists, shelf-life dates, shelf numbers, product names and the next
' free product number; it also opens the product form. Each query method writes its SQL into the
' shared SqlStr, runs it through CNmain.RunSql, which fills the DRin reader, reads the first row
' or all rows, converts fields with the OC_DbFiledVal_* helpers, and closes the reader in Finally.
' Errors show a message box and return 0 or "". Get_kh_dj and Get_Gys_dj fall back to Get_Sp_Dj,
' and Get_Sp_Bzq_rq_Hjh calls Get_Sp_Hjh. Option Compare Text makes the string comparisons here
' case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.MyYgxx
Imports WindowsApplication1.MyProg

Partial Public Class Class_SP

    ''' <summary>
    ''' Returns the remembered wholesale price for one product and customer from wj批发单价, reading
    ''' only the first matching row. When no row exists, a non-empty If0ThenGetThisDjType makes it
    ''' return Get_Sp_Dj(Spbh, that type); an empty one gives 0.
    ''' </summary>
    Public Function Get_kh_dj(ByVal Spbh As String, ByVal Khbh As String, ByVal If0ThenGetThisDjType As String) As Decimal
        ' An empty product number returns 0 without a query, but an empty Khbh still queries and
        ' only matches rows whose customer number is empty.
        If Spbh = "" Then Return 0
        Dim DRin As OleDbDataReader = Nothing
        Try
            ' Single quotes are doubled so the value stays inside the SQL literal, e.g. O'1
            ' becomes O''1.
            SqlStr = "select [单价]  from [wj批发单价] where [商品编号]='" & Replace(Spbh, "'", "''") & "' and [客户编号]='" & Replace(Khbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, DRin)
            If Not DRin.HasRows Then
                If If0ThenGetThisDjType = "" Then Return 0
                Return Get_Sp_Dj(Spbh, If0ThenGetThisDjType)
            End If
            DRin.Read()
            Return OC_DbFiledVal_Ret_DecimalVal(DRin("单价"))
        Catch ex As Exception
            MsgBox("读取客户记忆单价时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return 0
        Finally
            ' Finally runs after the Return in Try has evaluated its value, so the reader is
            ' closed on the found, not-found and error paths alike.
            If Not IsNothing(DRin) Then
                DRin.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Same lookup as Get_kh_dj, but returns the 数量 column and has no fallback, so a missing row
    ''' gives 0.
    ''' </summary>
    Public Function Get_kh_ThSl(ByVal Spbh As String, ByVal Khbh As String) As Decimal

        If Spbh = "" Then Return 0
        Dim DRin As OleDbDataReader = Nothing
        Try
            SqlStr = "select  [数量]  from [wj批发单价] where [商品编号]='" & Replace(Spbh, "'", "''") & "' and [客户编号]='" & Replace(Khbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, DRin)
            If Not DRin.HasRows Then
                Return 0
            End If
            DRin.Read()
            Return OC_DbFiledVal_Ret_DecimalVal(DRin("数量"))
        Catch ex As Exception
            MsgBox("读取客户记忆单价时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return 0
        Finally
            If Not IsNothing(DRin) Then DRin.Close()
        End Try
    End Function

    ''' <summary>
    ''' Supplier counterpart of Get_kh_dj: reads wj进货单价 keyed by 供应商编号, with the same fallback to
    ''' Get_Sp_Dj when no row exists.
    ''' </summary>
    Public Function Get_Gys_dj(ByVal Spbh As String, ByVal Gysbh As String, ByVal If0ThenGetThisDjType As String) As Decimal

        If Spbh = "" Then Return 0
        Dim DRin As OleDbDataReader = Nothing
        Try
            SqlStr = "select [单价]   from [wj进货单价] where [商品编号]='" & Replace(Spbh, "'", "''") & "' and [供应商编号]='" & Replace(Gysbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, DRin)
            If Not DRin.HasRows Then
                If If0ThenGetThisDjType = "" Then Return 0
                Return Get_Sp_Dj(Spbh, If0ThenGetThisDjType)
            End If
            DRin.Read()
            Return OC_DbFiledVal_Ret_DecimalVal(DRin("单价"))
        Catch ex As Exception
            MsgBox("读取供应商记忆单价时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return 0
        Finally
            If Not IsNothing(DRin) Then DRin.Close()
        End Try
    End Function

    ''' <summary>
    ''' Joins the names of all suppliers with a purchase price for the product. The left join keeps
    ''' price rows whose supplier is absent from 供应商信息; their name goes through the string helper.
    ''' </summary>
    Public Function Get_SpJh_ALLGys_Mc_Text(ByVal Spbh As String) As String
        If Spbh = "" Then Return ""
        Dim Txt_Ret As String = ""
        Dim DRin As OleDbDataReader = Nothing
        Try
            SqlStr = "select gys.供应商   from wj进货单价 as jhj left join 供应商信息 as gys on jhj.供应商编号=gys.供应商编号  where jhj.商品编号='" & Replace(Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, DRin)
            Do While DRin.Read
                Txt_Ret &= OC_DbFiledVal_Ret_StrVal(DRin("供应商")) & ","
            Loop
            ' Trim strips the comma appended after the last name, e.g. "A,B," becomes "A,B". It
            ' also strips a leading comma left by an empty first name, and no rows gives "".
            Txt_Ret = Txt_Ret.Trim(",")
            Return Txt_Ret
        Catch ex As Exception
            MsgBox("读取商品的供应商名称时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return ""
        Finally
            If Not IsNothing(DRin) Then DRin.Close()
        End Try
    End Function

    ''' <summary>
    ''' Builds one line per supplier as "name , price , quantity". The price is formatted with
    ''' LOA_Str_dj_xsd and the quantity with OC_format_Num.
    ''' </summary>
    Public Function Get_SpJh_ALLGys_Mc_Jhj_SL_Text(ByVal Spbh As String) As String
        If Spbh = "" Then Return ""
        Dim Txt_Ret As String = ""
        Dim DRin As OleDbDataReader = Nothing
        Try
            SqlStr = "select gys.供应商,jhj.单价,数量   from wj进货单价 as jhj left join 供应商信息 as gys on jhj.供应商编号=gys.供应商编号  where jhj.商品编号='" & Replace(Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, DRin)
            Do While DRin.Read
                Txt_Ret &= OC_DbFiledVal_Ret_StrVal(DRin("供应商")) & " , " &
                    OC_DbFiledVal_Ret_DecimalVal(DRin("单价")).ToString(LOA_Str_dj_xsd) & " , " &
                    OC_DbFiledVal_Ret_DecimalVal(DRin("数量")).ToString(OC_format_Num) & vbCrLf
            Loop
            ' Trimming the CR and LF characters removes the line break after the last line, so two
            ' suppliers give exactly two lines.
            Txt_Ret = Txt_Ret.Trim(vbCrLf.ToCharArray())
            Return Txt_Ret
        Catch ex As Exception
            MsgBox("读取商品的供应商名称时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return ""
        Finally
            If Not IsNothing(DRin) Then DRin.Close()
        End Try
    End Function

    ''' <summary>
    ''' Compact form "name(price)," per supplier, so two suppliers yield "A(p1),B(p2)" after the
    ''' trailing comma is trimmed.
    ''' </summary>
    Public Function Get_SpJh_ALLGys_Mc_Jhj_Text(ByVal Spbh As String) As String
        If Spbh = "" Then Return ""
        Dim Txt_Ret As String = ""
        Dim DRin As OleDbDataReader = Nothing
        Try
            SqlStr = "select gys.供应商,jhj.单价   from wj进货单价 as jhj left join 供应商信息 as gys on jhj.供应商编号=gys.供应商编号  where jhj.商品编号='" & Replace(Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, DRin)
            Do While DRin.Read
                Txt_Ret &= OC_DbFiledVal_Ret_StrVal(DRin("供应商")) & "(" &
                    OC_DbFiledVal_Ret_DecimalVal(DRin("单价")).ToString(LOA_Str_dj_xsd) & "),"
            Loop
            Txt_Ret = Txt_Ret.Trim(",")
            Return Txt_Ret
        Catch ex As Exception
            MsgBox("读取商品的供应商名称时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return ""
        Finally
            If Not IsNothing(DRin) Then DRin.Close()
        End Try
    End Function

    ''' <summary>
    ''' Supplier counterpart of Get_kh_ThSl: returns 数量 from wj进货单价, or 0 when no row matches.
    ''' </summary>
    Public Function Get_Gys_ThSL(ByVal Spbh As String, ByVal Gysbh As String) As Decimal
        If Spbh = "" Then Return 0
        Dim DRin As OleDbDataReader = Nothing
        Try
            SqlStr = "select  [数量]  from [wj进货单价] where [商品编号]='" & Replace(Spbh, "'", "''") & "' and [供应商编号]='" & Replace(Gysbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, DRin)
            If Not DRin.HasRows Then
                Return 0
            End If
            DRin.Read()
            Return OC_DbFiledVal_Ret_DecimalVal(DRin("数量"))
        Catch ex As Exception
            MsgBox("读取供应商记忆单价时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return 0
        Finally
            If Not IsNothing(DRin) Then DRin.Close()
        End Try
    End Function

    ''' <summary>
    ''' Defaults are written to all five ByRef outputs first, so an empty Spbh, a missing product or
    ''' an error leaves 0, "天", OC_Min_Date, OC_Min_Date and "".
    ''' </summary>
    Public Sub Get_Sp_Bzq_rq_Hjh(ByVal Spbh As String, ByRef Bzq_day As Integer, ByRef Bzq_dw As String, ByRef Scrq As Date, ByRef Dqrq As Date, ByRef Hjh As String, ByVal StoreName As String)
        Bzq_day = 0
        Bzq_dw = "天"
        Scrq = OC_Min_Date
        Dqrq = OC_Min_Date
        Hjh = ""
        If Spbh = "" Then Return

        Dim DRin As OleDbDataReader = Nothing
        Try
            SqlStr = "select  [保质期],[保质期单位],[生产日期],[到期日期],[货架号]  from [新商品信息] where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, DRin)
            If Not DRin.HasRows Then Return
            DRin.Read()
            Bzq_day = OC_DbFiledVal_Ret_IntegetVal(DRin("保质期"))
            Bzq_dw = OC_DbFiledVal_Ret_StrVal(DRin("保质期单位"))
            ' An empty unit in the record is treated as days.
            If Bzq_dw = "" Then Bzq_dw = "天"
            ' Each date has its own Try, so an unconvertible production date falls back to
            ' OC_Min_Date without losing the expiry date or the shelf number.
            Try
                Scrq = OC_DbFiledVal_Ret_DateVal(DRin("生产日期"))
            Catch ex As Exception
                Scrq = OC_Min_Date
            End Try
            Try
                Dqrq = OC_DbFiledVal_Ret_DateVal(DRin("到期日期"))
            Catch ex As Exception
                Dqrq = OC_Min_Date
            End Try
            ' The shelf number comes from Get_Sp_Hjh, so the store-specific value is preferred
            ' over the 货架号 column of this query.
            Hjh = Get_Sp_Hjh(Spbh, StoreName)
        Catch ex As Exception
            MsgBox("读取商品信息时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            ' Outputs assigned before the failing step keep their new values; later ones keep
            ' their defaults.
            Exit Sub
        Finally
            If Not IsNothing(DRin) Then DRin.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the shelf number, preferring the valid 分店价格表 row for StoreName when branch pricing
    ''' is on, and falling back to 新商品信息.
    ''' </summary>
    Public Function Get_Sp_Hjh(ByVal Spbh As String, ByVal StoreName As String) As String
        If Spbh = "" Then Return ""
        Dim DRin As OleDbDataReader = Nothing
        Try
            ' An empty store name or LOA_Int_FDJG_Use of 0 means only the master product table is
            ' consulted.
            If StoreName = "" Or LOA_Int_FDJG_Use = 0 Then
                SqlStr = "select  [货架号]  from [新商品信息] where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
                CNmain.RunSql(SqlStr.ToString, DRin)
                If Not DRin.HasRows Then
                    Return ""
                End If
                DRin.Read()
                Return OC_DbFiledVal_Ret_StrVal(DRin("货架号"))
            Else
                SqlStr = "select  [货架号]  from [分店价格表] where [商品编号]='" & Replace(Spbh, "'", "''") & "' and 有效=true and 门店名称='" & Replace(StoreName, "'", "''") & "'"
            End If
            CNmain.RunSql(SqlStr.ToString, DRin)
            If Not DRin.HasRows Then
                ' The first reader is closed before DRin is refilled, because Finally only closes
                ' whichever reader DRin holds last.
                If Not IsNothing(DRin) Then
                    DRin.Close()
                End If
                SqlStr = "select  [货架号]  from [新商品信息] where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
                CNmain.RunSql(SqlStr.ToString, DRin)

                If Not DRin.HasRows Then
                    Return ""
                End If
                DRin.Read()
                Return OC_DbFiledVal_Ret_StrVal(DRin("货架号"))
            End If
            DRin.Read()
            Return OC_DbFiledVal_Ret_StrVal(DRin("货架号"))
        Catch ex As Exception
            MsgBox("读取商品信息时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return ""
        Finally
            If Not IsNothing(DRin) Then DRin.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns the product name, or "" when the number is empty or unknown.
    ''' </summary>
    Public Function Get_Spmc_From_SPbh(ByVal Spbh As String) As String
        If Spbh = "" Then Return ""
        Dim DRin As OleDbDataReader = Nothing
        Try
            SqlStr = "select  商品名称  from [新商品信息] where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, DRin)
            If Not DRin.HasRows Then
                Return ""
            End If
            DRin.Read()
            Return OC_DbFiledVal_Ret_StrVal(DRin("商品名称"))
        Catch ex As Exception
            MsgBox("读取商品信息时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return ""
        Finally
            If Not IsNothing(DRin) Then DRin.Close()
        End Try
    End Function

    Private Function NOUSE_Get_New_Spbh(ByVal Splbmc As String) As String
        Return ""
    End Function

    ''' <summary>
    ''' Takes the highest existing product number, limited to category SPLB when it is given, then
    ''' increments it with OC_Bh_Add_1 until is_Exist_Spbh reports a free number. Returns "" when
    ''' the table or category has no product.
    ''' </summary>
    Public Function Get_SP_New_SPBH(ByVal SPLB As String) As String
        Dim DRin As OleDbDataReader = Nothing
        Dim Old_spbh As String = ""
        Dim New_spbh As String = ""
        Try

            SqlStr = "select top 1 商品编号 from [新商品信息] "
            If SPLB <> "" Then
                SqlStr = SqlStr & " where 类别='" & Replace(SPLB, "'", "''") & "'"
            End If
            SqlStr = SqlStr & " order by 商品编号 desc"

            CNmain.RunSql(SqlStr.ToString, DRin)
            If Not DRin.HasRows Then
                Return ""
            End If
            DRin.Read()
            Old_spbh = OC_DbFiledVal_Ret_StrVal(DRin("商品编号")).Trim
            Do While 1
                New_spbh = OC_Bh_Add_1(Old_spbh)
                ' If the increment returns its input unchanged, the loop could never advance, so
                ' "" is returned instead.
                If Old_spbh = New_spbh Then Return ""
                If Not is_Exist_Spbh(New_spbh) Then Exit Do
                ' A taken number becomes the new base, so numbers already in use are skipped one
                ' by one.
                Old_spbh = New_spbh
            Loop
            Return New_spbh
        Catch ex As Exception
            MsgBox("获取新商品编号出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return ""
        Finally
            If Not IsNothing(DRin) Then DRin.Close()
        End Try
    End Function

    ''' <summary>
    ''' Closes any open FrmDOC and opens a new one for spbh, in 更改商品 mode when the user has that
    ''' permission and 查看商品 otherwise. Returns False if the mode is refused or anything throws.
    ''' </summary>
    Public Function OPEN_window_SP_Look(ByVal spbh As String) As Boolean
        Try
            Dim MytForm As Object = Check_WinForm_Open("frmdoc")
            If Not IsNothing(MytForm) Then
                CType(MytForm, FrmDOC).Close()
            End If
            Dim NewForm As New FrmDOC(spbh, False)
            Dim mstr As String = "查看商品"
            If OC_Check_Ygqx("更改商品", False, "") Then
                mstr = "更改商品"
            End If
            If Not NewForm.Set_Window_Work_State(mstr) Then
                ' The form was never shown, so it is disposed here rather than left alive.
                NewForm.Dispose()
                Return False
            End If
            NewForm.Show()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reuses an already open FrmDOC by writing showtxm into its TxtSpbh and focusing it, ignoring
    ''' ShowDialog_flag. Otherwise it creates a form in 增加商品 mode. Returns Nothing on refusal or
    ''' error.
    ''' </summary>
    Public Function OPEN_window_SP_Add(ByVal ShowDialog_flag As Boolean, ByVal showtxm As String) As FrmDOC
        '显示窗体用于进行商品的增加操作
        Try
            Dim MytForm As Object = Check_WinForm_Open("frmdoc")
            If Not IsNothing(MytForm) Then
                CType(MytForm, FrmDOC).TxtSpbh.Text = showtxm
                CType(MytForm, FrmDOC).Focus()
                Return CType(MytForm, FrmDOC)
            Else
                Dim NewForm As New FrmDOC(showtxm, False)
                If Not NewForm.Set_Window_Work_State("增加商品") Then
                    NewForm.Dispose()
                    Return Nothing
                End If
                If ShowDialog_flag Then
                    ' ShowDialog blocks until the user closes the form, so the form returned
                    ' afterwards is already closed.
                    NewForm.ShowDialog()
                Else
                    NewForm.Show()
                End If
                Return NewForm
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Class
