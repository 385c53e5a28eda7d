' Switches the logged-in operator, writes, deletes and queries rows of the [系统日志] table, turns a
' decimal amount into Chinese uppercase currency text, opens help topics, copies search-control
' state between two instances, and opens the category editor. The log methods build SQL strings by
' hand and double any single quote in the free-text fields. RMB_DX splits the integer part into 亿,
' 万 and 元 groups of four digits, sends each group through Num2RMB, then adds 角 and 分. Option
' Compare Text makes every string comparison here case-insensitive, including form names and the
' Select Case in Show_Help.
Option Compare Text
Namespace MyProg
Partial Module Mdl_公共子程序

    ''' <summary>
    ''' Closes every open form except the main one, asks the user to log in again, and puts the
    ''' chosen 工号 on the main form's label. It can then open a fresh frmqt. If the user answers No
    ''' to the prompt, nothing changes.
    ''' </summary>
    Public Sub Chg_Yg(Re_open_Frmqt_flag As Boolean)
        '----------------------------
        'Re_open_Frmqt_flag:是否关闭frmqt，并重新打开,弹性营业员会用到
        '-----------------------------
        Dim Re_Frmqt As Frmqt
        If MessageBox.Show("更换操作员会把当前所有打开的窗口关闭，您确认要继续吗？", "更换操作员", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        '先关闭所有的窗口，除了主窗体
        Dim Number_forms_Ub As Integer = -1
        ' The forms are gathered into an array first and closed in a second loop, because closing
        ' a form inside For Each over Application.OpenForms would change that collection while it
        ' is being enumerated.
        Dim Test_forms() As Form = Nothing
        For Each ff As Form In Application.OpenForms
            If ff.Name <> Frmmain.Name Then
                Number_forms_Ub += 1
                ReDim Preserve Test_forms(Number_forms_Ub)
                Test_forms(Number_forms_Ub) = ff
            End If
        Next
        For i As Integer = 0 To Number_forms_Ub
            ' The shared flag is cleared before every Close and only set back to True once all
            ' closes have run, so each form closes with the flag False.
            Close_Window_Prompt_Flag = False
            Test_forms(i).Close()
        Next
        Close_Window_Prompt_Flag = True
        Dim Dlg As New frmenter("进入系统")
        ' By this point the other windows are already closed, so a cancelled login leaves only the
        ' main form open, with its 工号 label unchanged.
        If Dlg.ShowDialog() = DialogResult.Cancel Then Dlg.Dispose() : Exit Sub
        Frmmain.Lbcurgh.Text = Dlg.Cmbgh.Text
        Dlg.Dispose()
        If Re_open_Frmqt_flag Then
            Re_Frmqt = New frmqt(True)
            ' The new form is shown only if it was not already disposed during construction.
            If Re_Frmqt Is Nothing OrElse Re_Frmqt.IsDisposed Then Exit Sub
            Re_Frmqt.Show()
        End If

    End Sub


    ''' <summary>
    ''' Does the same insert as Sysrec_Add, but on the connection passed in rather than CNmain. It
    ''' returns False on any exception and shows no message.
    ''' </summary>
    Public Function Sysrec_Add_DB(ByRef MainDB As MyDB, ByVal rq As Date, ByVal gh As String, ByVal bz As String) As Boolean
        Try
            ' The date is formatted with OC_format_DateTime and placed between ### markers. gh and
            ' bz have each ' doubled, so a value such as O'Neil stays one literal.
            MainDB.RunSql("insert into [系统日志] (日期,门店名称,工号,内容,机器编号) values (###" & rq.ToString(Mdl_全局变量.OC_format_DateTime) _
                                & "###,'" & OC_Curr_StoreName & "','" & Replace(gh, "'", "''") & "','" & Replace(bz, "'", "''") & "','" & OC_Curr_jqbh & "')")
            Sysrec_Add_DB = True
        Catch ex As Exception
            Sysrec_Add_DB = False
        End Try
    End Function
    ''' <summary>
    ''' Inserts one log row on CNmain with the current store name and machine number. It returns
    ''' True on success and False on any exception, without telling the user.
    ''' </summary>
    Public Function Sysrec_Add(ByVal rq As Date, ByVal gh As String, ByVal bz As String) As Boolean
        Try
            CNmain.RunSql("insert into [系统日志] (日期,门店名称,工号,内容,机器编号) values (###" & rq.ToString(Mdl_全局变量.OC_format_DateTime) _
                               & "###,'" & OC_Curr_StoreName & "','" & Replace(gh, "'", "''") & "','" & Replace(bz, "'", "''") & "','" & OC_Curr_jqbh & "')")
            Sysrec_Add = True
        Catch ex As Exception
            Sysrec_Add = False
        End Try
    End Function
    ''' <summary>
    ''' Deletes one log row by its id. Unlike the insert methods, a failure shows the exception
    ''' message before returning False.
    ''' </summary>
    Public Function Sysrec_Del(ByVal id As Integer) As Boolean
        Try
            CNmain.RunSql("delete * from  [系统日志] where id=" & id)
            Sysrec_Del = True
        Catch ex As Exception
            MessageBox.Show("删除系统日志失败！" & vbCrLf & ex.Message)
            Sysrec_Del = False
        End Try

    End Function

    ''' <summary>
    ''' Returns the 日期 of this 工号's latest 进入系统 entry, found by ordering descending and taking the
    ''' top row. With no such entry it returns DateTime.MinValue. On an error it shows a message and
    ''' returns Get_CurToday_DateAndTime000000().
    ''' </summary>
    Public Function Get_Gh_Enter_Sys_DateTime(ByVal gh As String) As Date

        Dim Rdo As OleDb.OleDbDataReader = Nothing, mysql As String

        Try


            mysql = "select top 1 [日期] from [系统日志] where [工号]='" & Replace(gh, "'", "''") & "' and [内容]='进入系统' order by [日期] DESC"
            ' This RunSql overload hands back the open reader through Rdo.
            CNmain.RunSql(mysql, Rdo)
            If Not Rdo.HasRows Then Get_Gh_Enter_Sys_DateTime = DateTime.MinValue : Exit Function
            Rdo.Read()
            Get_Gh_Enter_Sys_DateTime = Rdo("日期")

        Catch ex As Exception
            MessageBox.Show("读取工号最新一次进入系统日期有误！" & vbCrLf & ex.Message)
            Get_Gh_Enter_Sys_DateTime = Get_CurToday_DateAndTime000000()
        Finally
            ' Finally also runs on the early Exit Function when there are no rows. Rdo stays
            ' Nothing if RunSql throws before assigning it, hence the check.
            If Not IsNothing(Rdo) Then Rdo.Close()
        End Try

    End Function

    ''' <summary>
    ''' Example: 1205.3 gives a = "000000001205" and c = "30". The 亿 and 万 groups are "" and the 元
    ''' group is 壹仟贰佰零伍元, so the result is 壹仟贰佰零伍元叁角整. Only the lowest 12 integer digits are kept.
    ''' </summary>
    Public Function RMB_DX(ByVal Num As Decimal) As String
        Dim a, c, Msg
        a = Microsoft.VisualBasic.Right(Format(Int(Num), "000000000000"), 12)

        ' The last two digits of Int(Num*100) are 角 and 分. Any further decimals are dropped, so
        ' 1205.309 still gives "30".
        c = Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Format(Int(Num * 100), "00"), 2)

        Msg = Num2RMB(Microsoft.VisualBasic.Left(a, 4), "亿", False)
        If Len(Msg) = 0 Then
            Msg = Num2RMB(Microsoft.VisualBasic.Mid(a, 5, 4), "万", False)
        Else
            ' Once a higher group has produced text, lower groups are asked for a leading 零. So
            ' 10005 becomes 壹万零伍元, and 10000 becomes 壹万元, because an empty 元 group still returns
            ' "元".
            Msg = Msg + Num2RMB(Microsoft.VisualBasic.Mid(a, 5, 4), "万", True)
        End If
        If Len(Msg) = 0 Then
            Msg = Num2RMB(Microsoft.VisualBasic.Right(a, 4), "元", False)
        Else
            Msg = Msg + Num2RMB(Microsoft.VisualBasic.Right(a, 4), "元", True)
        End If
        ' An amount under one yuan leaves only "元" here. It is cleared so the text starts at 角 or
        ' 分; for example, 0.05 becomes 伍分整.
        If Msg = "元" Then Msg = ""

        ' An amount of 0 has Msg "" and so takes the Else branch, which returns just 整.
        If c = "00" And Msg <> "" Then
            RMB_DX = Msg + "整"
        Else
            If Microsoft.VisualBasic.Left(c, 1) <> "0" Then Msg = Msg + Num2Char(Microsoft.VisualBasic.Left(c, 1)) + "角"
            If Microsoft.VisualBasic.Right(c, 1) <> "0" Then
                If Microsoft.VisualBasic.Right(Msg, 1) = "角" Then
                    Msg = Msg + Num2Char(Microsoft.VisualBasic.Right(c, 1)) + "分"
                Else
                    If Msg <> "" Then
                        ' With yuan present but no 角, a 零 is inserted, so 1.05 becomes 壹元零伍分整.
                        Msg = Msg + "零" + Num2Char(Microsoft.VisualBasic.Right(c, 1)) + "分"
                    Else
                        Msg = Num2Char(Microsoft.VisualBasic.Right(c, 1)) & "分"
                    End If
                End If
            End If
            RMB_DX = Msg + "整"
        End If
    End Function

    Private Function Num2RMB(ByVal sFourBitString As String,
                                   Optional ByVal sUnit As String = "元",
                                   Optional ByVal bMustHeader As Boolean = False) As String
        ''=================================================================
        '' 说明：自然数字符串转换为中文人民币格式
        ''
        '' 参数：sFourBitString：最大长度为四的自然数字符串
        ''       sUnit:单位，一般为元、万、亿
        ''       bMustHeader：是否必须有零的前导。只用于本函数中，当
        ''                    数值小于一千时，返回值是否有前导零
        ''
        '' 返回：返回人民币格式字符
        ''=================================================================
        Dim iNum, sHeader, sData
        Dim sTemp
        Dim sUnits


        sUnits = "仟佰拾元"

        ' Val then Str removes leading zeros, so "0100" becomes "100", and Trim drops the space
        ' Str puts before positive numbers. A length under 4 therefore means the group had leading
        ' zeros. "0000" becomes "0".
        iNum = Trim(Str(Val(sFourBitString)))
        If Len(iNum) < 4 And Len(iNum) > 0 And bMustHeader Then
            sHeader = "零"
        Else
            sHeader = ""
        End If
        sData = ""

        ' 从倒数第一位数起
        Do While Len(iNum) > 0
            sTemp = Microsoft.VisualBasic.Right(iNum, 1)    '取最右边一位
            ' The variables are untyped, so the one-character string is compared to 0 as a number.
            If sTemp > 0 Then
                sData = Num2Char(sTemp) + Microsoft.VisualBasic.Right(sUnits, 1) + sData
            Else
                '处理零的情况，连零的话，只算一个
                If Not (Microsoft.VisualBasic.Left(sData, 1) = "零") Then sData = "零" + sData
            End If
            '已经处理了的，减掉
            iNum = Microsoft.VisualBasic.Left(iNum, Len(iNum) - 1)
            ' Dropping the last unit each time keeps Right(sUnits, 1) as the place name of the
            ' next digit to the left. The units place gets 元, and that 元 (or a 零) is removed after
            ' the loop and replaced by sUnit.
            sUnits = Microsoft.VisualBasic.Left(sUnits, Len(sUnits) - 1)
        Loop
        ' 减掉结尾的零
        sData = Microsoft.VisualBasic.Left(sData, Len(sData) - 1)
        If Microsoft.VisualBasic.Right(sData, 1) = "零" Then sData = Microsoft.VisualBasic.Left(sData, Len(sData) - 1)

        ' An all-zero group returns "" for 亿 and 万 but "元" for 元. RMB_DX relies on this to end
        ' with a 元 when the 万 or 亿 part is nonzero.
        If Len(sData) > 0 Then
            Num2RMB = sHeader + sData + sUnit
        Else
            Num2RMB = sData + IIf(sUnit = "元", "元", "")
        End If
    End Function

    ''' <summary>
    ''' Maps 0 to 9 to the uppercase digit (Mid is 1-based, hence i + 1). Any other value gives "".
    ''' </summary>
    Private Function Num2Char(ByVal i As Integer) As String
        If i >= 0 And i <= 9 Then
            Num2Char = Microsoft.VisualBasic.Mid("零壹贰叁肆伍陆柒捌玖", i + 1, 1)
        Else
            Num2Char = ""
        End If
    End Function
    ''' <summary>
    ''' Maps a topic name to a .mht page inside help.chm in the startup folder. An unknown name
    ''' leaves Help_Address empty, so nothing opens.
    ''' </summary>
    Public Sub Show_Help(ByVal Help_Type As String)
        Dim HelpF As String, Help_Address As String = ""

        Try
            Select Case Help_Type
                Case "帮助索引"
                    Help_Address = "help_帮助索引.mht"
                Case "首次使用软件"
                    Help_Address = "help_软件使用流程.mht"
                Case "商品与单据_复制与导入"
                    Help_Address = "help_商品与单据_复制导入.mht"
                Case "单据保存说明"
                    Help_Address = "help_单据保存_审核.mht"
                Case "商品库使用说明"
                    Help_Address = "help_商品库使用说明.mht"
                Case "商品拆借说明"
                    Help_Address = "help_商品拆借说明.mht"
                Case "商品档案"
                    Help_Address = "help_商品档案.mht"
                Case "mdb数据库"
                    Help_Address = "help_mdb数据库.mht"
                Case "sql数据库"
                    Help_Address = "help_SqlServer数据库.mht"
                Case "客户信息"
                    Help_Address = "help_客户信息.mht"
                Case "供应商信息"
                    Help_Address = "help_供应商信息.mht"
                Case "前台零售"
                    Help_Address = "help_前台零售.mht"
                Case "门店说明"
                    Help_Address = "help_分店说明.mht"
                Case "机器编号"
                    Help_Address = "help_机器编号.mht"
                Case "序列号说明"
                    Help_Address = "help_序列号管理.mht"
                Case "采购业务"
                    Help_Address = "help_采购业务.mht"
                Case "批发销售"
                    Help_Address = "help_批发销售.mht"
                Case "零售活动定义"
                    Help_Address = "help_零售活动定义.mht"
                Case "会员管理"
                    Help_Address = "help_会员管理.mht"
                Case "仓库管理"
                    Help_Address = "help_仓库管理.mht"
                Case "其它技巧"
                    Help_Address = "help_其它技巧.mht"
                Case "零售交班"
                    Help_Address = "help_零售交班.mht"
                Case "表格式录入商品档案"
                    Help_Address = "help_商品档案_表格式录入.mht"
                Case "商品选取说明"
                    Help_Address = "help_其它技巧-商品的查询与选取.mht"
                Case "代金券"
                    Help_Address = "help_代金券.mht"
                Case "双屏收银机"
                    Help_Address = "help_双屏收银机.mht"
                Case "微信参数说明"
                    Help_Address = "help_微信说明.mht"
                Case "支付宝参数说明"
                    Help_Address = "help_支付宝说明.mht"
                Case "库存转仓"
                    Help_Address = "help_库存转仓.mht"
                Case "微信会员说明"
                    Help_Address = "help_微信支付_微信会员_微信代金券.mht"
            End Select
            If Help_Address <> "" Then
                HelpF = Application.StartupPath + "\help.chm"
                Help.ShowHelp(Nothing, HelpF, HelpNavigator.Topic, Help_Address)
            End If

        Catch ex As Exception
            MessageBox.Show("显示帮助有误！" & vbCrLf & ex.Message)

            Exit Sub

        End Try

    End Sub

    ''' <summary>
    ''' Copies the member search fields (card number, name, phone, category) from the source control
    ''' into the destination.
    ''' </summary>
    Public Sub Copy_UC_find_windows_hy(ByRef Sou_UC As UC_find_windows_hy, ByRef Dsg_UC As UC_find_windows_hy)
        Dsg_UC.txthykh.Text = Sou_UC.txthykh.Text
        Dsg_UC.txthyxm.Text = Sou_UC.txthyxm.Text
        Dsg_UC.txthysj.Text = Sou_UC.txthysj.Text
        Dsg_UC.CmbhyLb.Text = Sou_UC.CmbhyLb.Text
    End Sub

    ''' <summary>
    ''' Copies every product search criterion, and also the panel visibility, Disp_State_Flag and
    ''' Height, so the destination shows the same fields and the same layout as the source.
    ''' </summary>
    Public Sub Copy_UC_find_windows_sp(ByRef Sou_UC As UC_find_windows_sp, ByRef Dsg_UC As UC_find_windows_sp)
        Dsg_UC.Txtspbh.Text = Sou_UC.Txtspbh.Text
        Dsg_UC.chkFind_SPbh_mhcz.Checked = Sou_UC.chkFind_SPbh_mhcz.Checked

        Dsg_UC.Txttxm.Text = Sou_UC.Txttxm.Text
        Dsg_UC.Txtspmc.Text = Sou_UC.Txtspmc.Text
        Dsg_UC.CmbLb.Text = Sou_UC.CmbLb.Text
        Dsg_UC.Chkinsublb.Checked = Sou_UC.Chkinsublb.Checked
        Dsg_UC.cmbhjh.Text = Sou_UC.cmbhjh.Text
        Dsg_UC.cmbcd.Text = Sou_UC.cmbcd.Text
        Dsg_UC.cmbpp.Text = Sou_UC.cmbpp.Text
        Dsg_UC.cmbstate_stop.Text = Sou_UC.cmbstate_stop.Text
        Dsg_UC.cmbstate_jf.Text = Sou_UC.cmbstate_jf.Text
        Dsg_UC.cmbstate_fd.Text = Sou_UC.cmbstate_fd.Text
        Dsg_UC.cmbstate_kc.Text = Sou_UC.cmbstate_kc.Text
        Dsg_UC.cmbstate_tj.Text = Sou_UC.cmbstate_tj.Text
        Dsg_UC.ChkCreatSj.Checked = Sou_UC.ChkCreatSj.Checked
        Dsg_UC.DTPCreat_rq1.Value = Sou_UC.DTPCreat_rq1.Value
        Dsg_UC.DTPCreat_rq2.Value = Sou_UC.DTPCreat_rq2.Value
        Dsg_UC.ChkChgSj.Checked = Sou_UC.ChkChgSj.Checked
        Dsg_UC.DTPChg_rq1.Value = Sou_UC.DTPChg_rq1.Value
        Dsg_UC.DTPChg_rq2.Value = Sou_UC.DTPChg_rq2.Value
        Dsg_UC.cmbqtsx.Text = Sou_UC.cmbqtsx.Text
        Dsg_UC.PanLSJ.Visible = Sou_UC.PanLSJ.Visible
        Dsg_UC.ChkFind_LSJ.Checked = Sou_UC.ChkFind_LSJ.Checked
        Dsg_UC.cmbLsj_Gs.Text = Sou_UC.cmbLsj_Gs.Text
        Dsg_UC.txtLSJ1.Text = Sou_UC.txtLSJ1.Text
        Dsg_UC.txtLSJ2.Text = Sou_UC.txtLSJ2.Text
        Dsg_UC.Disp_State_Flag = Sou_UC.Disp_State_Flag
        Dsg_UC.Height = Sou_UC.Height
        Dsg_UC.Panyscm.Visible = Sou_UC.Panyscm.Visible
        Dsg_UC.Cmbys.Text = Sou_UC.Cmbys.Text
        Dsg_UC.cmbcm.Text = Sou_UC.cmbcm.Text

    End Sub

    ''' <summary>
    ''' Opens the category editor modally for the given type with editing enabled. SysVal_read runs
    ''' for that type after the dialog closes, whatever its result, and only then is the form
    ''' disposed.
    ''' </summary>
    Public Sub Set_Lb(ByVal LbType As String)
        Dim ShNewItem As New frmlb
        If ShNewItem Is Nothing OrElse ShNewItem.IsDisposed Then Exit Sub
        ShNewItem.Set_Item_Type = LbType
        ShNewItem.Allow_Edit = True
        ShNewItem.ShowDialog()
        SysVal_read(LbType)
        ShNewItem.Dispose()
    End Sub

End Module
End Namespace
