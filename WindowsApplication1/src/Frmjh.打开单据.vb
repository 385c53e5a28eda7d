' Loads a stored document into this form and keeps its detail grid's amounts consistent while it
' is edited. Load_Dj reads a header row and its detail rows from the main connection, either to
' open that document or to copy it as a new one. Load_TempSave_Dj rebuilds lines from a temporary
' table on the system connection. Both methods pass each line to Add_row and set the form-level
' flags TH_Flag, ZF_Flag and Cur_Dj_Type. The grid handlers validate edited cells, recompute each
' line amount, and hide the floating editors. Option Compare Text makes every string comparison
' below ignore case, including column names and stored flag texts.
Option Compare Text

Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal

Partial Public Class Frmjh
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Jh_zsd and Jh_cjtzd read one pair of header and detail tables, and Jh_ydd reads another
    ''' pair. Any other type adds no table name, so the query fails and the Catch returns False.
    ''' With Copy_Flag the lines and totals are kept, but the current operator, store and a new
    ''' serial are used, the document is marked not voided, and no locking is applied.
    ''' </summary>
    Public Function Load_Dj(ByVal Djbh As String, ByVal Dj_Type As String, ByVal Copy_Flag As Boolean) As Boolean
        Dim rq As DateTime
        Dim Token As _Ret_Input_Val
        Dim drd As OleDb.OleDbDataReader
        Dim drd_spmx As OleDb.OleDbDataReader
        ' The zero holds only while loading, because the Finally block always reassigns
        ' LOC_Int_pfjh_tempfile from the company parameter.
        If Not Copy_Flag And Dj_Type = YwDj_Type.Jh_zsd Then
            LOC_Int_pfjh_tempfile = 0
        End If


        SqlStr = New Text.StringBuilder
        SqlStr.Append("select * from ")
        Select Case Dj_Type
            Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd
                SqlStr.Append(" [进货总表] ")
            Case YwDj_Type.Jh_ydd
                SqlStr.Append(" [进货待审核单总表] ")
        End Select
        ' Doubling quotes keeps the number inside one SQL literal, so A'1 becomes 'A''1'.
        SqlStr.Append(" where [单据编号]='").Append(Replace(Djbh, "'", "''")).Append("'")
        Me.Cursor = Cursors.WaitCursor
        Token = Nothing
        drd_spmx = Nothing
        drd = Nothing
        Try
            CNmain.RunSql(SqlStr.ToString, drd)
            ' Exit Function inside Try still runs Finally, so the readers are closed, the cursor
            ' is reset, and the locking and flag reset below still apply.
            If Not drd.HasRows Then
                Me.Cursor = Cursors.Default
                MsgBox("单据编号不存在，读取单据失败！")
                Load_Dj = False
                Exit Function
            End If
            drd.Read()
            Uc_Gys1.SetBh(drd("供应商编号").ToString)
            '填充仓库对象
            If Not Copy_Flag Then
                ' When editing, the warehouse combo is refilled with the stored warehouse before
                ' its text is set. When copying, the text is set only if the value already exists,
                ' otherwise the combo keeps its current value.
                Call Fill_CMB_NOSampVal(cmbck, drd("仓库"))
                cmbck.Text = drd("仓库")
            Else
                If Check_CMB_Val_Exist(cmbck, drd("仓库")) Then
                    cmbck.Text = drd("仓库")
                End If
            End If
            cmbdjbz.Text = drd("单据备注")
            txtjqbh.Text = OC_DbFiledVal_Ret_StrVal(drd("机器编号"))
            cmbjsfs.Text = drd("结算方式")
            ' For Jh_ydd the date becomes now and the due date moves forward by the days that
            ' Gys_Read_Fkqx returns for the code set above, so a result of 30 gives today plus 30
            ' days. Other types copy both stored dates.
            Select Case Dj_Type
                Case YwDj_Type.Jh_ydd
                    DTPrq.Value = Now()
                    dtpfkqx.Value = DTPrq.Value.AddDays(GYS.Gys_Read_Fkqx(Uc_Gys1.GetBh))
                Case Else
                    DTPrq.Value = drd("日期")
                    dtpfkqx.Value = drd("付款期限")
            End Select
            '保存单据类型，次单据类型也用
            Cur_Dj_Type = drd("业务类型")
            ' The source number and type are recorded only when editing. The void flag is False
            ' only when the stored text equals the literal, compared without regard to case.
            If Not Copy_Flag Then  '非复制
                Txtdjbh.Text = drd("单据编号")
                Txtgyslsh.Text = CInt(drd("供应商流水号")).ToString(OC_format_Lsh)
                txtdrlsh.Text = CInt(drd("当日流水号")).ToString(OC_format_Lsh)
                txtgh.Text = drd("工号")
                txtStoreName.Text = drd("门店名称")
                Sou_djbh = Txtdjbh.Text
                Sou_Dj_Type = Dj_Type
                ZF_Flag = IIf(drd("作废") = "有效", False, True)
            Else
                ZF_Flag = False
                txtgh.Text = OC_Curr_Gh
                txtStoreName.Text = OC_Curr_StoreName
                Txtgyslsh.Text = GYS.Get_New_GysLsh(Uc_Gys1.GetBh)
            End If
            ' Any value other than the literal sets TH_Flag, which flips the signs of line
            ' quantities and header totals, so a stored 5 shows as -5.
            TH_Flag = IIf(drd("退货") = "进货", False, True)
            cmbJgType.Text = OC_DbFiledVal_Ret_StrVal(drd("价格类型"))
            '不再单独以价格类型保存，而是直接保存单位价格信息
            SqlStr = New Text.StringBuilder
            SqlStr.Append("select * from ")
            Select Case Dj_Type
                Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd
                    SqlStr.Append(" [进货明细表] ")
                Case YwDj_Type.Jh_ydd
                    SqlStr.Append(" [进货待审核单明细表] ")
            End Select
            ' The header reader stays open while this second reader runs, because the header
            ' totals are read from drd only after the detail loop.
            SqlStr.Append(" where [单据编号]='").Append(Replace(Djbh, "'", "''")).Append("' order by [id]")
            CNmain.RunSql(SqlStr.ToString, drd_spmx)
            ' Every Token field used by Add_row is overwritten on each row, so nothing carries
            ' over from the previous line.
            While drd_spmx.Read
                Token.spbh = drd_spmx("商品编号")
                Token.Ys = drd_spmx("颜色")
                Token.Cm = drd_spmx("尺码")
                Token.sl = drd_spmx("数量")
                Token.Dj = drd_spmx("单价")
                Token.Zk = drd_spmx("折扣")
                Token.Bz = drd_spmx("备注")
                If TH_Flag Then
                    Token.sl = Token.sl * (-1)
                End If
                Call Add_row(Token, True, False)
            End While
            ' Totals come from the stored header and are not recomputed from the grid rows. For
            ' example, a stored amount of -120.5 on a return shows as 120.5 in the LOA_Str_dj_xsd
            ' format.
            If TH_Flag Then
                txthjsl.Text = CDec(drd("合计数量") * (-1)).ToString(OC_format_Num)
                txthjje.Text = CDec(drd("合计金额") * (-1)).ToString(LOA_Str_dj_xsd)
                txtyfje.Text = CDec(drd("已付款") * (-1)).ToString(LOA_Str_dj_xsd)
                txtqlje.Text = CDec(drd("去零") * (-1)).ToString(LOA_Str_dj_xsd)
                txtyfzk.Text = CDec(drd("应付款") * (-1)).ToString(LOA_Str_dj_xsd)
            Else
                txthjsl.Text = CDec(drd("合计数量")).ToString(OC_format_Num)
                txthjje.Text = CDec(drd("合计金额")).ToString(LOA_Str_dj_xsd)
                txtyfje.Text = CDec(drd("已付款")).ToString(LOA_Str_dj_xsd)
                txtqlje.Text = CDec(drd("去零")).ToString(LOA_Str_dj_xsd)
                txtyfzk.Text = CDec(drd("应付款")).ToString(LOA_Str_dj_xsd)
            End If
            lbgys_qkxx.Text = GYS.Get_Sqqk(Uc_Gys1.GetBh, Txtdjbh.Text)
            Load_Dj = True
        Catch ex As Exception
            MsgBox("读取单据失败！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Load_Dj = False
        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(drd) Then
                drd.Close()
            End If
            If Not IsNothing(drd_spmx) Then
                drd_spmx.Close()
            End If
            ' Locking applies only when not copying. Jh_zsd is always locked. Jh_ydd is locked,
            ' and the reason is shown, only when Check_djbh_StoreName rejects the number. Jh_cjtzd
            ' is left unlocked.
            If Not Copy_Flag Then
                Select Case Dj_Type
                    Case YwDj_Type.Jh_zsd
                        Call Lock_All()
                    Case YwDj_Type.Jh_ydd
                        If Not Check_djbh_StoreName(Dj_Type, {Djbh}) Then
                            Call Lock_All()
                            lblock_readme.Text = "当前工号的权限不允许修改删除不是自已门店录入的业务单据!"
                            lblock_readme.Visible = True
                        End If
                End Select
            End If
            ' A parameter value of "0" gives 0, and any other value gives 1.
            LOC_Int_pfjh_tempfile = IIf(Read_gsxx_simp_para("批发进货创建临时文件") = "0", 0, 1)
        End Try
    End Function

    ''' <summary>
    ''' Matches every temporary row whose key column equals Djbh. Each row becomes one grid line,
    ''' and the header fields come from the first row only. The result is always treated as a new
    ''' document with no remarks, and no totals are read.
    ''' </summary>
    Public Function Load_TempSave_Dj(ByVal Djbh As String) As Boolean
        Dim rq As DateTime
        Dim Token As _Ret_Input_Val
        Dim drd As OleDb.OleDbDataReader
        Dim read_first_row_flag As Boolean
        SqlStr = New Text.StringBuilder
        SqlStr.Append("select * from 临时单据 where 生成日期='" + Replace(Djbh, "'", "''") + "'")
        Me.Cursor = Cursors.WaitCursor
        Token = Nothing
        drd = Nothing
        Try
            CNsys.RunSql(SqlStr.ToString, drd)
            If Not drd.HasRows Then
                Me.Cursor = Cursors.Default
                MsgBox("单据编号不存在，读取单据失败！")
                Load_TempSave_Dj = False
                Exit Function
            End If
            read_first_row_flag = False
            While drd.Read
                '此处只取出一个单据的全部记录，用while是为了一个高效表头信息的读取而已，其他单商品行信息都纳入表体信息中
                If Not read_first_row_flag Then
                    ' The party is set by name, and Get_New_GysLsh then uses the code that GetBh
                    ' returns after that.
                    Uc_Gys1.SetMc(drd("单位名称").ToString)
                    If Check_CMB_Val_Exist(cmbck, drd("仓库")) Then
                        cmbck.Text = drd("仓库")
                    End If
                    ' TH_Flag is taken directly from the column, and the quantities here are added
                    ' without any sign flip.
                    TH_Flag = drd("退货")
                    ZF_Flag = False
                    Cur_Dj_Type = drd("业务类型")
                    txtgh.Text = OC_Curr_Gh
                    txtStoreName.Text = OC_Curr_StoreName
                    Txtgyslsh.Text = GYS.Get_New_GysLsh(Uc_Gys1.GetBh)
                    read_first_row_flag = True
                End If
                Token.spbh = drd("商品编号")
                Token.Ys = drd("颜色")
                Token.Cm = drd("尺码")
                Token.sl = drd("数量")
                Token.Dj = drd("单价")
                Token.Zk = drd("折扣")
                Token.Bz = ""
                Call Add_row(Token, True, False)
            End While
            Load_TempSave_Dj = True
        Catch ex As Exception
            MsgBox("读取临时保存单据失败！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Load_TempSave_Dj = False
        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(drd) Then
                drd.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Does nothing while the grid is read-only. Cancelling keeps the user in the cell. The old
    ''' amount and quantity are captured before the new value is written, and then amount = discount
    ''' × quantity × price: 0.9 × 10 × 20 gives 180. JE_Row_Chg(3, row, old quantity, old amount)
    ''' then receives both the before and after values.
    ''' </summary>
    Private Sub DGV_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        Dim cmslcol, Damt As Decimal
        Dim iRow As Integer
        Dim colname As String
        Dim ldiscount As Decimal
        Dim DJ, SL, ZK As Decimal
        If DGV.ReadOnly = True Then
            Exit Sub
        End If
        iRow = e.RowIndex '当前修改行的index号

        colname = DGV.Columns(e.ColumnIndex).Name.ToString
        Select Case colname
            Case "数量", "单价", "折扣"
                Try
                    If Not IsNumeric(e.FormattedValue.ToString) Then
                        e.Cancel = True
                        MsgBox("要求录入数字！", MsgBoxStyle.Information)
                    Else
                        '处理金额、数量
                        Damt = 0
                        cmslcol = 0
                        ' Non-numeric old cells count as 0, which gives JE_Row_Chg a defined
                        ' baseline for a new line.
                        If IsNumeric(DGV.Rows(e.RowIndex).Cells("金额").Value) Then
                            Damt = DGV.Rows(e.RowIndex).Cells("金额").Value
                        End If
                        If IsNumeric(DGV.Rows(e.RowIndex).Cells("数量").Value) Then
                            cmslcol = DGV.Rows(e.RowIndex).Cells("数量").Value
                        End If

                        colname = DGV.Columns(e.ColumnIndex).Name.ToString
                        Select Case colname
                            Case "数量", "单价"
                                ' The limit applies to quantity and price, while the discount is
                                ' checked only by Check_Zk_validate_Flag.
                                If CDec(e.FormattedValue.ToString) > OC_Max_Val Then
                                    MsgBox("您录入的数值过大，请检查！")
                                    e.Cancel = True
                                    Exit Sub
                                Else
                                    DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = CDec(e.FormattedValue.ToString)
                                End If
                            Case "折扣"
                                ZK = e.FormattedValue.ToString
                                If Not Check_Zk_validate_Flag(ZK) Then
                                    e.Cancel = True
                                    Exit Sub
                                Else
                                    DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ZK
                                End If
                        End Select
                        ' CDec on a blank or non-numeric cell throws, and the Catch then cancels
                        ' the edit and shows the same numeric-input message.
                        ldiscount = CDec(DGV.Rows(e.RowIndex).Cells("折扣").Value)
                        DJ = CDec(DGV.Rows(e.RowIndex).Cells("单价").Value)
                        SL = CDec(DGV.Rows(e.RowIndex).Cells("数量").Value)
                        DGV.Rows(e.RowIndex).Cells("金额").Value = ldiscount * SL * DJ
                        Call JE_Row_Chg(3, DGV.Rows(e.RowIndex), cmslcol, Damt)
                    End If
                Catch ex As Exception
                    e.Cancel = True
                    MsgBox("要求录入数字！", MsgBoxStyle.Information)
                End Try
            ' Text columns are stored exactly as typed, with no validation.
            Case "备注", "商品货架号"
                DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString
        End Select
    End Sub
    ''' <summary>
    ''' Any cell move hides both floating editors. The column index is read but not used further,
    ''' and exceptions are ignored.
    ''' </summary>
    Private Sub DGV_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.CurrentCellChanged
        Dim curr_col_index As Integer
        Try
            If DGV.ReadOnly Then
                Exit Sub
            End If
            MaskTxt_Scrq_Dqrq.Visible = False
            CmbBzqDw.Visible = False
            If IsNothing(DGV.CurrentCell) Then
                Exit Sub
            End If
            curr_col_index = DGV.CurrentCell.ColumnIndex '获取当前单元格所在列的索引号
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Writes the chosen text into the current cell through a late-bound sender.Text.
    ''' </summary>
    Private Sub CmbBzqDw_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBzqDw.SelectedIndexChanged
        If IsNothing(DGV.CurrentCell) Then
            Exit Sub
        Else
            DGV.CurrentCell.Value = sender.Text
        End If
    End Sub
    ''' <summary>
    ''' Scrolling hides both floating editors, so they are never left showing over a different cell.
    ''' </summary>
    Private Sub dgv_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DGV.Scroll
        MaskTxt_Scrq_Dqrq.Visible = False
        CmbBzqDw.Visible = False
    End Sub
    ''' <summary>
    ''' Resizing a column hides both floating editors for the same reason as scrolling.
    ''' </summary>
    Private Sub dgv_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        MaskTxt_Scrq_Dqrq.Visible = False
        CmbBzqDw.Visible = False
    End Sub
End Class
