' Imports products from an Excel workbook into the product table and registers any new category
' names. 从文件导入商品 calls the reader function first, which shows a file picker and a field-selection
' dialog, then fills the class-level array Spxx_From_In_Struct with one record per usable row and
' collects distinct categories. The caller confirms with the user and walks that array behind a
' progress form, copying each record into Spxx before it adds or updates the product. Afterwards
' it inserts missing categories into the 类别 table. Option Compare Text makes every = and Select
' Case string comparison here case-insensitive.
Option Compare Text
Imports WindowsApplication1.MyDB
Imports WindowsApplication1.ExcelProc
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal
Partial Public Class Class_SP
    '颜色组,尺码组
    Private Function 导入excel_读取商品信息与类别(ByRef SPLB() As String, ByRef Ret_FGSP_Flag As Boolean) As Integer
        ' The first dialog only picks the file path; cancelling it returns -1 before any data is
        ' read.
        Dim Opfile As FrmFrom_Select_file = New FrmFrom_Select_file("")
        Opfile.Find_File_Type = "Excel文件|*.xls;*.xlsx"
        Opfile.LBmain.Text = "选择要导入的Excel文件"
        Opfile.Lbfiletype.Text = "Excel文件:"
        Opfile.Text = Opfile.LBmain.Text
        Opfile.Look_Find_PathFilename = Con_商品信息格式范例文件
        If Opfile.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Return -1
        End If
        Dim temp_xlsfile As String = Opfile.TxtPath_Filename.Text
        Dim temp_sql As String = ""
        Dim have_Col_yszFlag As Boolean = False '是否有颜色组
        Dim have_col_cmzFlag As Boolean = False '是否有尺码组
        Dim temp_rowcount As Integer = -1
        Try
            ' The second dialog chooses which price fields and the shelf number to keep, and
            ' whether existing products are overwritten; cancelling it also returns -1.
            Dim frmin As New frmdoc_in_out_item_select
            If frmin.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Return -1
            End If
            Dim dt As New DataTable

            ' Returns 0 when the reader gives Nothing, and -1 for a sheet with no rows; the caller
            ' treats both as failure.
            dt = ReadExcelToDatatable(temp_xlsfile)
            If dt Is Nothing Then
                Return 0
            End If
            If dt.Rows.Count = 0 Then
                Return -1
            End If
            Dim temp_lb_Rows_Count As Integer = -1

            ' Only the colour and size group columns are optional. The other columns are read by
            ' name, so a sheet missing one of them throws inside the loop and ends in the Catch
            ' with -1.
            have_Col_yszFlag = IIf(Check_Dt_ColName_Exist_Flag(dt, "颜色组"), True, False)
            have_col_cmzFlag = IIf(Check_Dt_ColName_Exist_Flag(dt, "尺码组"), True, False)
            For Each dr As DataRow In dt.Rows
                ' Rows with an empty product code or name are skipped and never take an array
                ' slot.
                If (OC_DbFiledVal_Ret_StrVal(dr("商品编号")) = "" Or OC_DbFiledVal_Ret_StrVal(dr("商品名称")) = "") Then
                    Continue For '为直到行尾。
                End If
                temp_rowcount = temp_rowcount + 1
                ' The counter starts at -1, so the first accepted row lands at index 0 and the
                ' array grows by one slot per accepted row.
                ReDim Preserve Spxx_From_In_Struct(temp_rowcount)
                SP_Init(Spxx_From_In_Struct(temp_rowcount))
                Spxx_From_In_Struct(temp_rowcount).Spbh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr("商品编号")))
                Spxx_From_In_Struct(temp_rowcount).Txm = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr("条形码")))
                Spxx_From_In_Struct(temp_rowcount).Spmc = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr("商品名称")))
                Spxx_From_In_Struct(temp_rowcount).Spmc_Py = OC_Str_Rules(Get_Py(Spxx_From_In_Struct(temp_rowcount).Spmc))
                Spxx_From_In_Struct(temp_rowcount).Hjh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr("货架号")))
                Spxx_From_In_Struct(temp_rowcount).Lb = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr("类别")))
                Spxx_From_In_Struct(temp_rowcount).Cd = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr("产地")))
                Spxx_From_In_Struct(temp_rowcount).Pp = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr("品牌")))
                Spxx_From_In_Struct(temp_rowcount).SPjj = OC_Str_Rules_BZ(OC_DbFiledVal_Ret_StrVal(dr("商品简介")))
                Spxx_From_In_Struct(temp_rowcount).Pic_Path_Filename = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr("图片路径")))
                ' An empty unit falls back to 个; unlike most text fields here, it does not pass
                ' through OC_Str_Rules.
                Spxx_From_In_Struct(temp_rowcount).Dw = OC_DbFiledVal_Ret_StrVal(dr("单位"))
                If Spxx_From_In_Struct(temp_rowcount).Dw = "" Then
                    Spxx_From_In_Struct(temp_rowcount).Dw = "个"
                End If
                Spxx_From_In_Struct(temp_rowcount).Lsj = OC_DbFiledVal_Ret_DecimalVal(dr("零售价"))
                ' An empty cell means no discount (1). Any parsed value outside 0..1 is also reset
                ' to 1, so 0.85 stays but 1.5 becomes 1.
                Spxx_From_In_Struct(temp_rowcount).Lszk = IIf(OC_DbFiledVal_Ret_StrVal(dr("零售折扣")) = "", 1, OC_DbFiledVal_Ret_DecimalVal(dr("零售折扣")))
                If Spxx_From_In_Struct(temp_rowcount).Lszk < 0 Or Spxx_From_In_Struct(temp_rowcount).Lszk > 1 Then
                    Spxx_From_In_Struct(temp_rowcount).Lszk = 1 '万一原来的是错误，默认折扣为1
                End If
                Spxx_From_In_Struct(temp_rowcount).ZdLszk = IIf(OC_DbFiledVal_Ret_StrVal(dr("最低零售折扣")) = "", 1, OC_DbFiledVal_Ret_DecimalVal(dr("最低零售折扣")))
                If Spxx_From_In_Struct(temp_rowcount).ZdLszk < 0 Or Spxx_From_In_Struct(temp_rowcount).ZdLszk > 1 Then
                    Spxx_From_In_Struct(temp_rowcount).ZdLszk = 1 '万一原来的是错误，默认折扣为1
                End If
                Spxx_From_In_Struct(temp_rowcount).Pfj = OC_DbFiledVal_Ret_DecimalVal(dr("批发价"))
                Spxx_From_In_Struct(temp_rowcount).Jhj = OC_DbFiledVal_Ret_DecimalVal(dr("进货价"))
                Spxx_From_In_Struct(temp_rowcount).Zhjhj = 0
                Spxx_From_In_Struct(temp_rowcount).Hyj = OC_DbFiledVal_Ret_DecimalVal(dr("会员价"))
                Spxx_From_In_Struct(temp_rowcount).Cbj = 0
                Spxx_From_In_Struct(temp_rowcount).Kcsl = 0
                Spxx_From_In_Struct(temp_rowcount).KcXx = OC_DbFiledVal_Ret_DecimalVal(dr("库存下限"))
                Spxx_From_In_Struct(temp_rowcount).KcSx = 0
                Spxx_From_In_Struct(temp_rowcount).Jj = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr("季节")))
                Spxx_From_In_Struct(temp_rowcount).Dpj = OC_DbFiledVal_Ret_DecimalVal(dr("吊牌价"))
                '商品的以下字段需要处理
                Spxx_From_In_Struct(temp_rowcount).Fdsp_Flag = Get_xls_col_boolean_Val(OC_DbFiledVal_Ret_StrVal(dr("返点商品")))
                Spxx_From_In_Struct(temp_rowcount).Fdl = OC_DbFiledVal_Ret_DecimalVal(dr("返点率"))
                Spxx_From_In_Struct(temp_rowcount).Jfsp_Flag = Get_xls_col_boolean_Val(OC_DbFiledVal_Ret_StrVal(dr("积分商品")))
                Spxx_From_In_Struct(temp_rowcount).TotalSaleSL = 0
                Spxx_From_In_Struct(temp_rowcount).TotalJhSL = 0
                Spxx_From_In_Struct(temp_rowcount).Zhjhsj = ""
                Spxx_From_In_Struct(temp_rowcount).Zhsalesj = ""
                Spxx_From_In_Struct(temp_rowcount).Zhchgsj = ""
                Spxx_From_In_Struct(temp_rowcount).Creatsj = ""
                Spxx_From_In_Struct(temp_rowcount).Use_Flag = False
                Spxx_From_In_Struct(temp_rowcount).Del_Flag = False
                Spxx_From_In_Struct(temp_rowcount).Stop_Flag = False
                Spxx_From_In_Struct(temp_rowcount).Tjsp_Flag = Get_xls_col_boolean_Val(OC_DbFiledVal_Ret_StrVal(dr("特价商品")))
                Spxx_From_In_Struct(temp_rowcount).Qtsx = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr("其它属性")))
                ' A missing column or an empty cell both end as 全部; the size group below follows
                ' the same pattern with 均码.
                Spxx_From_In_Struct(temp_rowcount).Ysz = "" '工作簿中不存在时用此为默认值。
                If have_Col_yszFlag Then
                    Spxx_From_In_Struct(temp_rowcount).Ysz = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr("颜色组")))
                End If
                If Spxx_From_In_Struct(temp_rowcount).Ysz = "" Then
                    Spxx_From_In_Struct(temp_rowcount).Ysz = "全部"
                End If
                Spxx_From_In_Struct(temp_rowcount).Cmz = "" '工作簿中不存在时用此为默认值。
                If have_col_cmzFlag Then
                    Spxx_From_In_Struct(temp_rowcount).Cmz = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(dr("尺码组")))
                End If
                If Spxx_From_In_Struct(temp_rowcount).Cmz = "" Then
                    Spxx_From_In_Struct(temp_rowcount).Cmz = "均码"
                End If

                '-----------------------------------------
                If frmin.chklsj.Checked = False Then
                    Spxx_From_In_Struct(temp_rowcount).Lsj = 0
                End If
                If frmin.chkjhj.Checked = False Then
                    Spxx_From_In_Struct(temp_rowcount).Jhj = 0
                End If
                If frmin.chkzhjhj.Checked = False Then
                    Spxx_From_In_Struct(temp_rowcount).Zhjhj = 0
                End If
                If frmin.chkcbdj.Checked = False Then
                    Spxx_From_In_Struct(temp_rowcount).Cbj = 0
                End If
                If frmin.chkhyj.Checked = False Then
                    Spxx_From_In_Struct(temp_rowcount).Hyj = 0
                End If
                If frmin.chkhjh.Checked = False Then
                    Spxx_From_In_Struct(temp_rowcount).Hjh = ""
                End If
                ' Category names are compared raw, without OC_Str_Rules, against the array passed
                ' in. Since the index starts at -1, the first new name overwrites slot 0 of what
                ' the caller supplied.
                If Check_arr_samp_strval(SPLB, OC_DbFiledVal_Ret_StrVal(dr("类别"))) = False Then
                    temp_lb_Rows_Count = temp_lb_Rows_Count + 1
                    ReDim Preserve SPLB(temp_lb_Rows_Count)
                    SPLB(temp_lb_Rows_Count) = OC_DbFiledVal_Ret_StrVal(dr("类别"))
                End If

            Next
            ' The overwrite choice is returned only on the success path; on cancel or error the
            ' caller's flag keeps its value.
            Ret_FGSP_Flag = frmin.chkfgsp.Checked
            ' Count of accepted rows; 0 when every row was skipped.
            Return temp_rowcount + 1
        Catch ex As Exception
            ' Any exception, including a missing column, is reported and turned into -1 so the
            ' caller aborts.
            MsgBox("读取导入Excel文件的商品信息出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Maps a cell's text to a flag: 是, yes or true in any letter case give True (for example Yes
    ''' becomes YES and matches). Anything else, including an empty string, gives False.
    ''' </summary>
    Private Function Get_xls_col_boolean_Val(temp_str As String) As Boolean
        Dim temp_s As String = temp_str.ToUpper
        Select Case temp_s
            Case "是".ToUpper, "yes".ToUpper, "true".ToUpper
                Return True
        End Select
        Return False
    End Function
    ''' <summary>
    ''' Returns the number of products added or updated, or -1 on read failure, user refusal, a stop
    ''' after a failed item, or an exception.
    ''' </summary>
    Public Function 从文件导入商品(In_Have_Dj_Flag As Boolean) As Integer
        Dim Rd_1 As OleDb.OleDbDataReader = Nothing
        Dim Rd_R As OleDb.OleDbDataReader = Nothing
        Dim Reccount As Integer = 0
        ' Resets the shared import array so nothing from an earlier import remains before the
        ' reader refills it.
        ReDim Spxx_From_In_Struct(0)
        Dim SPLB As String() '商品类别的数组，用于入库到类别表
        ReDim SPLB(0)
        Dim FGSP_flag As Boolean = False
        Dim frp As frmproc_in = Nothing
        Try
            ' Zero and negative results are both treated as failure, so an empty or cancelled
            ' import never reaches the confirmation prompt.
            If 导入excel_读取商品信息与类别(SPLB, FGSP_flag) <= 0 Then
                MessageBox.Show("没能读取到商品，导入失败！")
                Return -1
            End If
            Dim temp_sql As String = ""
            ' The message text shows the record count and states whether duplicates are updated or
            ' skipped, based on the overwrite choice.
            temp_sql = "共从导入文件中读取到:" & (Spxx_From_In_Struct.GetUpperBound(0) + 1).ToString & " 个商品资料，您确认要导入吗？" & vbCrLf & vbCrLf
            If FGSP_flag Then
                temp_sql += "注:如果导入的商品编号已存在将会被更新！"
            Else
                temp_sql += "注:如果导入的商品编号已存在将不会再导入也不会更新！"
            End If
            If MessageBox.Show(temp_sql, "提示", MessageBoxButtons.YesNo) = DialogResult.No Then
                Return -1
            End If
            ' The progress form is sized to the record count. Its end flag is checked before each
            ' item, so the user can stop part-way while the items already processed stay in place.
            frp = New frmproc_in(1, Spxx_From_In_Struct.GetUpperBound(0) + 1)
            frp.Show()
            For i As Integer = 0 To Spxx_From_In_Struct.GetUpperBound(0)
                If frp.Get_End_Flag Then
                    Exit For
                End If
                frp.Add_1()
                ' DoEvents lets the progress form repaint and register a stop request during this
                ' long-running loop.
                Application.DoEvents()
                ' The current record is placed in the class-level Spxx before the existence check,
                ' because SP_Chg and SP_Add receive only the code and a tag.
                Spxx = Spxx_From_In_Struct(i)
                '----------商品信息---------
                If is_Exist_Spbh(Spxx.Spbh) Then
                    If FGSP_flag Then
                        If SP_Chg(Spxx.Spbh, "导入商品", False) = False Then
                            ' On a failed update or add, the user decides whether to continue.
                            ' Answering No returns -1 at once, and records already processed stay
                            ' in place.
                            If MessageBox.Show("商品:" & Spxx.Spbh & " 导入失改，您要继续导入吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then
                                Return -1
                            End If
                        Else
                            Reccount = Reccount + 1
                        End If
                    End If
                Else
                    If SP_Add("导入商品", True) = False Then
                        If MessageBox.Show("商品:" & Spxx.Spbh & " 导入失改，您要继续导入吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then
                            Return -1
                        End If
                    Else
                        Reccount = Reccount + 1
                    End If
                End If
            Next
            ' SysVal_read runs before the category comparison and again after the inserts, so
            ' SysVal_Splb_name is reloaded on both sides of the new rows.
            SysVal_read("商品")
            If SPLB Is Nothing = False Then
                For I As Integer = 0 To SPLB.GetUpperBound(0)
                    Dim Exsit_flag As Boolean = False
                    For j As Integer = 0 To SysVal_Splb_name.GetUpperBound(0)
                        If SysVal_Splb_name(j) = SPLB(I) Then
                            Exsit_flag = True
                        End If
                    Next
                    ' Only non-empty names not already in SysVal_Splb_name are inserted.
                    If Exsit_flag = False And SPLB(I) <> "" Then
                        ' The order value adds the date and time parts rather than joining them,
                        ' so categories inserted in the same second get the same number. Single
                        ' quotes in the name are doubled to keep the SQL string literal intact.
                        CNmain.RunSql("insert into 类别 (顺序,类别,类别层次,项目) values (" &
                                      10000 + Today.Year + Today.Month + Today.Day + Now.Hour + Now.Minute + Now.Second _
                                      & ",'" & SPLB(I).Replace("'", "''") & "',1,'商品')")
                    End If
                Next
            End If
            SysVal_read("商品")
            frp.Dispose()
            ' The message shows two counts: records read from the sheet, and records that were
            ' added or updated. Skipped duplicates and failures make the second count smaller.
            MessageBox.Show("导入操作完成，共读取到" & Spxx_From_In_Struct.GetUpperBound(0) + 1 & " 个商品，导入成功了 " &
                            Reccount.ToString & " 个商品!")
            Return Reccount
        Catch ex As Exception
            MessageBox.Show("导入商品信息有误！" & vbCrLf & ex.Message)
            Return -1
        Finally
            ' Disposes the progress form on every exit path, including the early returns inside
            ' the loop.
            If IsNothing(frp) = False Then
                frp.Dispose()
            End If
            If IsNothing(Rd_1) = False Then
                Rd_1.Close()
            End If
            If IsNothing(Rd_R) = False Then
                Rd_R.Close()
            End If
        End Try
    End Function
End Class
