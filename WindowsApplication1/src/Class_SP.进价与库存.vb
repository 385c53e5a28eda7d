' Keeps supplier purchase prices and goods stock in step: per-supplier price rows in [wj进货单价],
' per-colour/size/warehouse stock rows in [spyscmb], and the goods total in [新商品信息]. Each method
' builds SQL in the shared SqlStr and runs it through CNmain.RunSql; where an Integer is passed, a
' value below 1 afterwards is taken to mean no row matched, and the method inserts instead of
' updating. Gysdj_Chg reads and deletes a goods code's supplier rows and then hands the merged
' array to Gysdj_Save. Under Option Compare Text, string = comparisons in this file ignore case.
Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工
Partial Public Class Class_SP
    ''' <summary>
    ''' Counts the tables SP_Del purges. It is a class field, so it is reset to 0 for each goods
    ''' code before the table list is rebuilt.
    ''' </summary>
    Private N% '数据库表数量
    ''' <summary>
    ''' Adds each entry's Sl to the stored quantity and stamps the date. The price is overwritten
    ''' only when Dj is nonzero, so Dj 0 keeps the stored price; for example, stored quantity 5 with
    ''' Sl 3 and Dj 0 becomes 8 at the old price. A missing row is inserted with the entry's own Dj
    ''' and Sl. On an exception, rows already written stay written and False is returned.
    ''' </summary>
    Public Function Gysdj_Save(NewAdd_jhjg() As _Jhdj) As Boolean '保存供应商最新价格表
        Try
            Dim _listint As Integer
            For I As Integer = 0 To NewAdd_jhjg.GetUpperBound(0)
                ' Entries with a blank goods code are skipped, so empty input rows create no
                ' records.
                If (NewAdd_jhjg(I).Spbh = "") Then Continue For
                '更新供应商进货表
                If NewAdd_jhjg(I).Dj <> 0 Then
                    SqlStr = "update [wj进货单价] set 数量=数量+" & NewAdd_jhjg(I).Sl & ",[单价]=" & NewAdd_jhjg(I).Dj & ",[日期]='" & Replace(NewAdd_jhjg(I).Rq_Str, "'", "''") & "' where [商品编号]='" & Replace(NewAdd_jhjg(I).Spbh, "'", "''") & "' and [供应商编号]='" & Replace(NewAdd_jhjg(I).Gysbh, "'", "''") & "'"
                Else
                    SqlStr = "update [wj进货单价] set 数量=数量+" & NewAdd_jhjg(I).Sl & ",[日期]='" & Replace(NewAdd_jhjg(I).Rq_Str, "'", "''") & "' where [商品编号]='" & Replace(NewAdd_jhjg(I).Spbh, "'", "''") & "' and [供应商编号]='" & Replace(NewAdd_jhjg(I).Gysbh, "'", "''") & "'"
                End If
                CNmain.RunSql(SqlStr.ToString(), _listint)
                ' No matching supplier row was updated, so the pair is created with this entry's
                ' values.
                If (_listint < 1) Then
                    SqlStr = "insert into [wj进货单价] (商品编号,供应商编号,单价,数量,日期) " & " values ('" & Replace(NewAdd_jhjg(I).Spbh, "'", "''") & "','" & Replace(NewAdd_jhjg(I).Gysbh, "'", "''") & "'," & NewAdd_jhjg(I).Dj & "," & NewAdd_jhjg(I).Sl & ",'" & Replace(NewAdd_jhjg(I).Rq_Str, "'", "''") & "')"
                    CNmain.RunSql(SqlStr.ToString())
                End If
            Next
            Return True
        Catch ex As Exception
            MsgBox("更新供应商价格表失败！" & vbNewLine & vbNewLine & ex.Message(), MsgBoxStyle.Critical)
            Return False
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Only shifts quantities by Sl, so a negative Sl subtracts. Blank codes are not skipped, and
    ''' nothing is inserted when the row is missing.
    ''' </summary>
    Public Function Gysdj_Chg_SL(NewAdd_jhdj() As _Jhdj) As Boolean '根据供应商价格表的数量变化
        Dim dataAdapter2009 As New System.Data.OleDb.OleDbCommand
        Try
            For I As Integer = 0 To NewAdd_jhdj.GetUpperBound(0)
                SqlStr = "update [wj进货单价] set 数量=数量+" & NewAdd_jhdj(I).Sl & " where [商品编号]='" & Replace(NewAdd_jhdj(I).Spbh, "'", "''") & "' and [供应商编号]='" & Replace(NewAdd_jhdj(I).Gysbh, "'", "''") & "'"
                CNmain.RunSql(SqlStr.ToString())
            Next
            Return True
        Catch ex As Exception
            MsgBox("更新供应商价格表失败！" & vbNewLine & vbNewLine & ex.Message(), MsgBoxStyle.Critical)
            Return False
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Moves supplier rows from the old code Sou_Spbh to the codes in the array. Stored quantity
    ''' and date are copied into matching entries, replacing the caller's Sl, and the old rows are
    ''' deleted. Gysdj_Save then adds those quantities back under each entry's Spbh. Entries with no
    ''' stored row keep their own Sl. The array's elements are changed in place.
    ''' </summary>
    Public Function Gysdj_Chg(ByVal Sou_Spbh$, NewAdd_jhjg() As _Jhdj) As Boolean '根据供应商价格表的商品编号变化
        Dim _sqlDataReader As System.Data.OleDb.OleDbDataReader = Nothing
        Try
            SqlStr = "select 供应商编号,数量,日期 from [wj进货单价] where [商品编号]='" & Replace(Sou_Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString(), _sqlDataReader)
            While (_sqlDataReader.Read())
                For I As Integer = 0 To NewAdd_jhjg.GetUpperBound(0)
                    ' Matching is by supplier code, ignoring case. Exit For means only the first
                    ' matching entry receives the stored values.
                    If (NewAdd_jhjg(I).Gysbh = _sqlDataReader("供应商编号")) Then
                        NewAdd_jhjg(I).Sl = OC_DbFiledVal_Ret_DecimalVal(_sqlDataReader("数量"))
                        NewAdd_jhjg(I).Rq_Str = OC_DbFiledVal_Ret_StrVal(_sqlDataReader("日期"))
                        Exit For
                    End If
                Next
            End While
            ' Stored supplier rows with no matching entry are dropped here and are not re-created.
            SqlStr = "delete * from [wj进货单价] where [商品编号]='" & Replace(Sou_Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString())
            Return Gysdj_Save(NewAdd_jhjg)
        Catch ex As Exception
            MsgBox("更新供应商价格表失败！" & vbNewLine & vbNewLine & ex.Message(), MsgBoxStyle.Critical)
            Return False
        Finally
            ' Finally closes the reader on both the normal path and the error path.
            If Not IsNothing(_sqlDataReader) Then _sqlDataReader.Close()
        End Try
    End Function

    ''' <summary>
    ''' Applies a stock delta. The matching colour/size/warehouse row is adjusted, or inserted with
    ''' SL, and the goods total is shifted by the same delta. For example, a row at 10 with SL -4
    ''' becomes 6, and the total also drops by 4. A blank code or a zero SL returns True without
    ''' touching the database.
    ''' </summary>
    Public Function SPKC_Add(ByVal Spbh$, ByVal Ys$, ByVal Cm$, ByVal Ckname$, ByVal SL@) As Boolean '增加商品库存
        If (Spbh = "" Or SL = 0) Then Return True
        Try
            Dim _listint As Integer
            '入库单审核后 在商品【实时库存量】库表中 加上变化量
            SqlStr = "update [spyscmb] set [数量]=[数量]+" & SL & " where [商品编号]='" & Replace(Spbh, "'", "''") & "' and [仓库]='" & Replace(Ckname, "'", "''") & "' and 颜色='" & Replace(Ys, "'", "''") & "' and 尺码='" & Replace(Cm, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString(), _listint)
            If (_listint < 1) Then
                CNmain.RunSql("insert into [spyscmb] (商品编号,颜色,尺码,仓库,数量) values ('" & Replace(Spbh, "'", "''") & "','" & Replace(Ys, "'", "''") & "','" & Replace(Cm, "'", "''") & "','" & Replace(Ckname, "'", "''") & "'," & SL & ")")
            End If
            CNmain.RunSql("update [新商品信息] set [数量]=[数量]+" & SL & " where [商品编号]='" & Replace(Spbh, "'", "''") & "'")
            Return True
        Catch ex As Exception
            MsgBox("商品库存变更有误！" & vbNewLine & vbNewLine & ex.Message(), MsgBoxStyle.Critical)
            Return False
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Unlike SPKC_Add, this sets the detail row to SL absolutely, and a zero SL is still written.
    ''' The total is then recomputed with Get_SP_KCSL across all colours, sizes and warehouses. That
    ''' is why the detail row must be written first.
    ''' </summary>
    Public Function SPKC_Chg(ByVal Spbh$, ByVal Ys$, ByVal Cm$, ByVal Ckname$, ByVal SL@) As Boolean '变更商品库存
        If (Spbh = "") Then Return True
        Try
            Dim _listint As Integer, NEW_KC@
            '入库单审核后 在商品【实时库存量】库表中 加上变化量
            SqlStr = "update [spyscmb] set [数量]=" & SL & " where [商品编号]='" & Replace(Spbh, "'", "''") & "' and 颜色='" & Replace(Ys, "'", "''") & "' and 尺码='" & Replace(Cm, "'", "''") & "' and [仓库]='" & Replace(Ckname, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString(), _listint)
            If (_listint < 1) Then
                SqlStr = "insert into [spyscmb] (商品编号,颜色,尺码,仓库,数量) values ('" & Replace(Spbh, "'", "''") & "','" & Replace(Ys, "'", "''") & "','" & Replace(Cm, "'", "''") & "','" & Replace(Ckname, "'", "''") & "'," & SL & ")"
                CNmain.RunSql(SqlStr.ToString())
            End If
            NEW_KC = Get_SP_KCSL(Spbh, "", "", "") '根据商品编号 计算商品 当前的库存数 
            SqlStr = "update [新商品信息] set [数量]=" & NEW_KC & " where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString())
            Return True
        Catch ex As Exception
            MsgBox("商品库存变更有误！" & vbNewLine & vbNewLine & ex.Message(), MsgBoxStyle.Critical)
            Return False
        Finally
        End Try
    End Function
    ''' <summary>
    ''' LOA_Int_xskcbztx selects the mode: 0 skips the check, as does offline sale. Modes 1 and 3
    ''' read stock in warehouse CK; 2 and 4 pass an empty warehouse instead. When stock would go
    ''' below zero, modes 1 and 2 ask whether to continue, while 3 and 4 refuse. Lines with the same
    ''' code, colour and size are summed first. For example, -2 and -3 against stock 4 give -5 + 4 =
    ''' -1, which triggers the check.
    ''' </summary>
    Public Function SPKC_Check_FKC(ByVal Spbh$(), ByVal Ys$(), ByVal Cm$(), ByVal SL@(), ByVal CK$) As Boolean '检测负库存
        If (LOA_Int_xskcbztx = 0) Then Return True
        If (OffLineSale.Cur_OffLine_State_Flag) Then Return True
        Dim _From_Spbh$(0), _From_Ys$(0), _From_Cm$(0), _From_SL@(0)
        ' _Count starts at -1, so the merge loop finds nothing for the first item and appends it
        ' at index 0.
        Dim _Count% = -1, _bIf As Boolean = False
        '合并重复商品
        For I% = 0 To Spbh.GetUpperBound(0)
            _bIf = False
            For J% = 0 To _Count
                ' All three keys must match, ignoring case. A match adds to the existing slot
                ' instead of appending.
                If (_From_Spbh(J) = Spbh(I) And _From_Ys(J) = Ys(I) And _From_Cm(J) = Cm(I)) Then
                    _From_SL(J) += SL(I)
                    _bIf = True
                End If
            Next
            If Not _bIf Then '没有合并 则追加到笔数
                _Count += 1
                ' The four arrays grow together, so one index always refers to the same merged
                ' line.
                ReDim Preserve _From_Spbh(_Count), _From_Ys(_Count), _From_Cm(_Count), _From_SL(_Count)
                _From_Spbh(_Count) = Spbh(I)
                _From_Ys(_Count) = Ys(I)
                _From_Cm(_Count) = Cm(I)
                _From_SL(_Count) = SL(I)
            End If
        Next

        ' The parameters are ByVal, so this swaps local references only; the caller's arrays are
        ' unchanged.
        Spbh = _From_Spbh
        Ys = _From_Ys
        Cm = _From_Cm
        SL = _From_SL

        Dim _Kc@
        For I% = 0 To Spbh.GetUpperBound(0)
            ' Incoming or zero quantities cannot reduce stock and are not checked.
            If (SL(I) >= 0) Then Continue For
            If LOA_Int_xskcbztx = 1 Or LOA_Int_xskcbztx = 3 Then _Kc = Get_SP_KCSL(Spbh(I), Ys(I), Cm(I), CK)
            If LOA_Int_xskcbztx = 2 Or LOA_Int_xskcbztx = 4 Then _Kc = Get_SP_KCSL(Spbh(I), Ys(I), Cm(I), "")
            If SL(I) + _Kc < 0 Then
                If LOA_Int_xskcbztx = 1 Or LOA_Int_xskcbztx = 2 Then '允许负库存
                    If MsgBox(Spbh(I) & "【" & Ys(I) & "," & Cm(I) & "】 的库存数不够，继续将使库存出现负值?", MsgBoxStyle.YesNo, "库存不足") = MsgBoxResult.No Then
                        Return False
                    End If
                Else
                    MsgBox(Spbh(I) & "【" & Ys(I) & "," & Cm(I) & "】 的库存不足！")
                    Return False
                End If
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Checks the delete permission first, then rejects an empty selection or a single blank code.
    ''' Each code is refused if any stock row for it is nonzero. Otherwise the code's rows are
    ''' deleted from every listed table. Codes handled before a refusal stay deleted.
    ''' </summary>
    Public Function SP_Del(ByVal Spbh$()) As Boolean
        If Not OC_Check_Ygqx("删除商品", True, "") Then Return False
        If Spbh.GetUpperBound(0) = -1 Then
            MsgBox("请先选择一个商品！", MsgBoxStyle.Information)
            Return False
        ElseIf Spbh.GetUpperBound(0) = 0 Then
            If Spbh(0) = "" Then
                MessageBox.Show("请先选择一个商品！")
                Return False
            End If
        End If
        Dim _sqlDataReader As System.Data.OleDb.OleDbDataReader = Nothing
        Try
            For I% = 0 To Spbh.GetUpperBound(0)
                SqlStr = "select [数量] from [spyscmb] where [商品编号]='" & Replace(Spbh(I), "'", "''") & "' and [数量]<>0"
                CNmain.RunSql(SqlStr.ToString(), _sqlDataReader)
                ' Returning here leaves closing the reader to Finally.
                If (_sqlDataReader.HasRows) Then
                    MsgBox("商品在仓库里还有库存，不能删除！" & vbNewLine & vbNewLine & "注:如果只是不想显示出来，可以双击此商品，并将【停用商品】打上勾")
                    Return False
                End If
                ' Closed before the deletes run and before the next iteration reuses the variable,
                ' because Finally only closes the last reader.
                _sqlDataReader.Close()

                ' Index 0 is unused and entries start at 1, so a new table needs one more line
                ' here.
                Dim _DB(100) As String
                N = 0
                N += 1 : _DB(N) = "spyscmb"
                N += 1 : _DB(N) = "spyscmzjm"
                N += 1 : _DB(N) = "新商品信息"
                N += 1 : _DB(N) = "wj进货单价"
                N += 1 : _DB(N) = "wj批发单价"
                N += 1 : _DB(N) = "分店价格表"
                N += 1 : _DB(N) = "新商品图片"
                N += 1 : _DB(N) = "单据"
                N += 1 : _DB(N) = "常用类"
                For J As Integer = 1 To N
                    SqlStr = "delete * from  [" & _DB(J) & "]  where [商品编号]='" & Replace(Spbh(I), "'", "''") & "'"
                    CNmain.RunSql(SqlStr.ToString())
                Next
            Next
            Return True
        Catch ex As Exception
            MsgBox("删除商品出错！" & vbNewLine & vbNewLine & ex.Message(), MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(_sqlDataReader) Then _sqlDataReader.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns Nothing when the goods code is not found. It returns an empty array when the left
    ''' join finds no colour group, and otherwise the group's colour field split on "|". For
    ''' example, "A|B|C" gives three names. Only the first row is read.
    ''' </summary>
    Public Function Get_YSZ_Ysmc_From_Spbh(ByVal Spbh$) As String()
        Dim _sqlDataReader As System.Data.OleDb.OleDbDataReader = Nothing
        Dim _Index% = -1, _Str$, _array$()
        Try
            SqlStr = "select ys.颜色 from [新商品信息] as sp left join spysz as ys on sp.颜色组 = ys.名称 where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString(), _sqlDataReader)
            If Not _sqlDataReader.HasRows Then Return Nothing
            _sqlDataReader.Read()
            If IsDBNull(_sqlDataReader("颜色")) Then Return New String() {}
            _Str = _sqlDataReader("颜色")
            _array = Split(_Str, "|", -1, CompareMethod.Text)
            Return _array
        Catch ex As Exception
            MsgBox("取得商品对应的颜色组 里的 颜色名称失败！" & vbNewLine & vbNewLine & ex.Message(), MsgBoxStyle.Critical)
            Return Nothing
        Finally
            If Not IsNothing(_sqlDataReader) Then _sqlDataReader.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same contract as the colour-group lookup, but it reads the size group's 尺码 field.
    ''' </summary>
    Public Function Get_CMZ_Cmmc_From_Spbh(ByVal Spbh$) As String()
        Dim _sqlDataReader As System.Data.OleDb.OleDbDataReader = Nothing
        Dim _Index% = -1, _Str$, _array$()
        Try
            SqlStr = "select cm.尺码 from [新商品信息] as sp left join spcmz as cm on sp.尺码组 = cm.名称 where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString(), _sqlDataReader)
            If Not _sqlDataReader.HasRows Then Return Nothing
            _sqlDataReader.Read()
            If IsDBNull(_sqlDataReader("尺码")) Then Return New String() {}
            _Str = _sqlDataReader("尺码")
            _array = Split(_Str, "|", -1, CompareMethod.Text)
            Return _array
        Catch ex As Exception
            MsgBox("取得商品对应的尺码组 里的 尺码名称失败！" & vbNewLine & vbNewLine & ex.Message(), MsgBoxStyle.Critical)
            Return Nothing
        Finally
            If Not IsNothing(_sqlDataReader) Then _sqlDataReader.Close()
        End Try
    End Function
    ''' <summary>
    ''' Lists distinct non-empty colours actually present in stock rows, sorted, and returns Nothing
    ''' when there are none. The array is grown by one for each row read.
    ''' </summary>
    Public Function Get_ALLYsmc_From_Spbh(ByVal Spbh$) As String()
        Dim _sqlDataReader As System.Data.OleDb.OleDbDataReader = Nothing
        Dim _Index% = -1, _Str$()
        Try
            SqlStr = "select distinct 颜色 from [spyscmb] where [商品编号]='" & Replace(Spbh, "'", "''") & "' and 颜色<>'' order by 颜色"
            CNmain.RunSql(SqlStr.ToString(), _sqlDataReader)
            If Not _sqlDataReader.HasRows Then Return Nothing
            While _sqlDataReader.Read()
                _Index += 1
                ReDim Preserve _Str(_Index)
                _Str(_Index) = _sqlDataReader("颜色")
            End While
            Return _Str
        Catch ex As Exception
            MsgBox("取得商品对应的颜色失败！" & vbNewLine & vbNewLine & ex.Message(), MsgBoxStyle.Critical)
            Return Nothing
        Finally
            If Not IsNothing(_sqlDataReader) Then _sqlDataReader.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same as the colour listing, for sizes found in stock rows.
    ''' </summary>
    Public Function Get_ALLCmmc_From_Spbh(ByVal Spbh$) As String()
        Dim _sqlDataReader As System.Data.OleDb.OleDbDataReader = Nothing
        Dim _Index% = -1, _Str$()
        Try
            SqlStr = "select distinct 尺码 from [spyscmb] where [商品编号]='" & Replace(Spbh, "'", "''") & "' and 尺码<>'' order by 尺码"
            CNmain.RunSql(SqlStr.ToString(), _sqlDataReader)
            If Not _sqlDataReader.HasRows Then Return Nothing
            While _sqlDataReader.Read()
                _Index += 1
                ReDim Preserve _Str(_Index)
                _Str(_Index) = _sqlDataReader("尺码")
            End While
            Return _Str
        Catch ex As Exception
            MsgBox("取得商品对应的尺码失败！" & vbNewLine & vbNewLine & ex.Message(), MsgBoxStyle.Critical)
            Return Nothing
        Finally
            If Not IsNothing(_sqlDataReader) Then _sqlDataReader.Close()
        End Try
    End Function
    ''' <summary>
    ''' A query error also returns False, after the message box, so callers cannot tell it apart
    ''' from an absent code.
    ''' </summary>
    Public Function is_Exist_Spbh(ByVal Spbh$) As Boolean
        Dim _sqlDataReader As System.Data.OleDb.OleDbDataReader = Nothing
        Try
            SqlStr = "select 商品编号 from [新商品信息] where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString(), _sqlDataReader)
            If (_sqlDataReader.HasRows = False) Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            MsgBox("检测商品编号是否存在:操作失败！" & vbNewLine & vbNewLine & ex.Message(), MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(_sqlDataReader) Then _sqlDataReader.Close()
        End Try
    End Function
End Class
