' Reads the retail function settings table to relabel the form's function buttons and menu items,
' decide whether each function shows as a button or a menu item, and collect the shortcut key
' stored for each function. LS_BtnAndMenu_Load fills the parallel arrays LS_ShortCutKeys and
' LS_ShortCutKeys_Name, pairing the key text with the function name at the same index. The key
' handlers turn keystrokes into key text in the same format, such as "F5", "Alt + Q", "Ctrl + C"
' or "空格", and pass it to Proc_ShortCutKeys. Option Compare Text makes the string comparisons here
' case-insensitive.
Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序


Partial Public Class frmqt
    Inherits System.Windows.Forms.Form

#Region "全局过程"

#Region "加载"

    ''' <summary>
    ''' Applies the settings table to the form in one pass: it sizes the buttons first, then reads
    ''' every row to set the labels, visibility and shortcut list, and always closes the reader and
    ''' restores the panel in Finally.
    ''' </summary>
    Private Sub LS_BtnAndMenu_Load()
        Dim MyFindRecords As Integer
        Dim strSql As String = ""
        Dim RsTmp As OleDb.OleDbDataReader = Nothing
        Dim myCtr As Object
        ' Holds the last used index of the shortcut arrays; starting at -1 puts the first shortcut
        ' at index 0.
        MyFindRecords = -1
        Try
            ' The panel stays hidden while its buttons are resized and switched between button and
            ' menu. The Finally block sets its final visibility even if loading fails.
            Me.FlowLayoutPanel_Btn.Visible = False

            '*********设置触摸按钮大小********
            For Each myCtr In Me.FlowLayoutPanel_Btn.Controls
                If TypeOf myCtr Is System.Windows.Forms.Button Then
                    ' Or is not short-circuiting, so the touch-screen check runs even when the
                    ' checkbox is already ticked; either one picks the touch-screen size.
                    If Check_Is_TouchScreen_LS_Windows() Or Me.chkTouchScreen.Checked Then
                        Dim Bt As System.Windows.Forms.Button = myCtr
                        Bt.Size = New Size(LOC_Int_Qtls_Fun_Btn_TouchScreen_Width, LOC_Int_Qtls_Fun_Btn_TouchScreen_Heigh)
                    Else
                        Dim Bt As System.Windows.Forms.Button = myCtr
                        Bt.Size = New Size(LOC_Int_Qtls_Fun_Btn_Width, LOC_Int_Qtls_Fun_Btn_Heigh)
                    End If
                End If
            Next

            strSql = "select * from  零售功能设置  "
            If Not IsNothing(RsTmp) Then
                RsTmp.Close()
            End If
            ' If RsTmp is still Nothing after this call, RsTmp.Read throws, and the Catch block
            ' reports it as a failure to read the parameters.
            CNsys.RunSql(strSql, RsTmp)

            Dim myBtnCtr As Object = Nothing
            Dim myMnuCtr As System.Windows.Forms.ToolStripMenuItem = Nothing

            Do While RsTmp.Read
                myBtnCtr = Nothing
                myMnuCtr = Nothing
                ' Maps each stored function name to its on-form control and, for most, a matching
                ' menu item. A name with no case leaves both Nothing, so the row only adds to the
                ' shortcut list.
                Select Case RsTmp.Item("功能名称") '获取按钮控件
                    Case "业务模式【销售】"
                        myBtnCtr = Me.optxs
                    Case "业务模式【退货】"
                        myBtnCtr = Me.optth
                    Case "选择业务员"
                        myBtnCtr = Me.LBYWY
                    Case "选择出货仓库"
                        myBtnCtr = Me.LBCK
                    Case "录入单据备注"
                        myBtnCtr = Me.LBDJBZ
                    Case "光标跳转到【编号/条码】框"
                        myBtnCtr = Me.LBBHTM_Get_Focus
                    Case "改变打印小票状态"
                        myBtnCtr = Me.chkprn
                    Case "商品查询"
                        myBtnCtr = Me.btndoc_find
                        myMnuCtr = Me.MnuDoc_Find
                    Case "会员消费"
                        myBtnCtr = Me.btnhyk
                        myMnuCtr = Me.MnuHyk
                    Case "查看活动"
                        myBtnCtr = Me.BtnSelectHD
                        myMnuCtr = Me.MnuSelectHd
                    Case "更改数量"
                        myBtnCtr = Me.btnchgSL
                        myMnuCtr = Me.MnuChgSL
                    Case "单品打折"
                        myBtnCtr = Me.btndpzk
                        myMnuCtr = Me.mnudpzk
                    Case "整单打折"
                        myBtnCtr = Me.btnjyzk
                        myMnuCtr = Me.mnujyzk
                    Case "删除商品"
                        myBtnCtr = Me.btndel
                        myMnuCtr = Me.mnudel
                    Case "赠送商品"
                        myBtnCtr = Me.BtnZsSp
                        myMnuCtr = Me.MnuZsSp
                    Case "取消交易"
                        myBtnCtr = Me.btnqxjy
                        myMnuCtr = Me.mnuqxjy
                    Case "按单退货"
                        myBtnCtr = Me.BtnTh_SOu_Djbh
                        myMnuCtr = Me.MNUTh_SOu_Djbh
                    Case "修改整单金额"
                        myBtnCtr = Me.BtnChg_ZD_Je
                        myMnuCtr = Me.MnuChg_ZD_Je
                    Case "交易结算"
                        myBtnCtr = Me.BtnJs_Cash
                        myMnuCtr = Me.MnuJs_Cash
                    Case "出金"
                        myBtnCtr = Me.BtnCj
                        myMnuCtr = Me.MnuCj
                    Case "入金"
                        myBtnCtr = Me.BtnRj
                        myMnuCtr = Me.MnuRj
                    Case "挂单"
                        myBtnCtr = Me.btnjygq
                        myMnuCtr = Me.MnuJygq
                    Case "取单"
                        myBtnCtr = Me.btnjytc
                        myMnuCtr = Me.Mnujytc
                    Case "打开钱箱"
                        myBtnCtr = Me.btnOpenCash
                        myMnuCtr = Me.MnuOpenCash
                    Case "重复打印小票"
                        myBtnCtr = Me.BtnRe_Prn
                        myMnuCtr = Me.MnuRe_Prn
                    Case "更换操作员"
                        myBtnCtr = Me.BtnChg_Gh
                        myMnuCtr = Me.MnuChg_GH
                    Case "锁住屏幕"
                        myBtnCtr = Me.btnLock_Screen
                        myMnuCtr = Me.MnuLock_Screen
                    Case "计算器"
                        myBtnCtr = Me.BtnComputer
                        myMnuCtr = Me.MnuComputer
                    Case "新增会员"
                        myBtnCtr = Me.BtnAddHy
                        myMnuCtr = Me.MnuAddHy
                    Case "查询零售记录"
                        myBtnCtr = Me.BtnLsjr_Find
                        myMnuCtr = Me.MnuLsjr_Find
                    Case "查询出入金记录"
                        myBtnCtr = Me.BtnCrjjr_Find
                        myMnuCtr = Me.MnuCrjjr_Find
                    Case "交班报表"
                        myBtnCtr = Me.BtnJbbb
                        myMnuCtr = Me.MnuJbbb
                    Case "设置外接设备"
                        myBtnCtr = Me.BtnSet_Wjsb
                        myMnuCtr = Me.MnuSet_Wjsb
                    Case "设置零售参数"
                        myBtnCtr = Me.BtnSet_Para
                        myMnuCtr = Me.MnuSet_Para
                    Case "表格设置"
                        myBtnCtr = Me.BtnSet_Table
                        myMnuCtr = Me.MnuSet_Table
                    ' The function list has no menu counterpart, so only its button is relabelled
                    ' and its menu branch is skipped.
                    Case "功能列表"
                        myBtnCtr = Me.btnother
                        myMnuCtr = Nothing
                    Case "退出零售"
                        myBtnCtr = Me.btnexit
                        myMnuCtr = Me.MnuExit
                    Case "积分换购"
                        myBtnCtr = Me.BtnUseHyJf
                        myMnuCtr = Me.MnuUseHyJf
                    Case "会员欠款结算"
                        myBtnCtr = Me.BtnHy_Lsqk_Js
                        myMnuCtr = Me.MnuHy_Lsqk_Js
                    Case "更改会员密码"
                        myBtnCtr = Me.BtnHy_Chg_pass
                        myMnuCtr = Me.MnuHy_Chg_Pass
                    Case "合计抹零"
                        myBtnCtr = Me.btnhjje_del_xsd
                        myMnuCtr = Me.Mnuhjje_del_xsd
                    Case "新增商品"
                        myBtnCtr = Me.Btnaddsp
                        myMnuCtr = Me.MnuAddsp

                End Select

                ' myBtnCtr is typed Object, so Text is set through late binding. That works for
                ' whatever control type was picked above.
                If Not IsNothing(myBtnCtr) Then
                    myBtnCtr.text = OC_DbFiledVal_Ret_StrVal(RsTmp.Item("显示文字"))
                End If

                If Not IsNothing(myMnuCtr) Then
                    myMnuCtr.Text = OC_DbFiledVal_Ret_StrVal(RsTmp.Item("显示文字"))
                End If

                ' Only a real Button gets the button-or-menu visibility choice. Any other control
                ' type picked above just receives the text.
                If TypeOf myBtnCtr Is System.Windows.Forms.Button Then

                    ' The round trip leaves "Ctrl + " and "Alt + " as they were, but any ":::::"
                    ' or ";;;;;" already in the text also comes out as "Ctrl + " or "Alt + ".
                    ' Example: "挂单:::::F" becomes "挂单Ctrl + F".
                    myBtnCtr.text = myBtnCtr.text.ToString.Replace("Ctrl + ", ":::::")
                    myBtnCtr.text = myBtnCtr.text.ToString.Replace("Alt + ", ";;;;;")
                    myBtnCtr.text = myBtnCtr.text.ToString.Replace(":::::", "Ctrl + ")
                    myBtnCtr.text = myBtnCtr.text.ToString.Replace(";;;;;", "Alt + ")

                    ' An empty display mode counts as "按钮". Any other value hides the button and
                    ' shows the menu item instead, if one exists.
                    Select Case OC_DbFiledVal_Ret_StrVal(RsTmp.Item("显示方式"))

                        Case "按钮", ""
                            CType(myBtnCtr, System.Windows.Forms.Button).Visible = True
                            If Not IsNothing(myMnuCtr) Then
                                myMnuCtr.Visible = False
                            End If


                        Case Else
                            CType(myBtnCtr, System.Windows.Forms.Button).Visible = False
                            If Not IsNothing(myMnuCtr) Then
                                myMnuCtr.Visible = True
                            End If

                    End Select

                End If

                ' Only rows with a non-empty shortcut grow the arrays, so an index here does not
                ' match the row number. If no row has a shortcut, the arrays keep whatever they
                ' held before this call.
                If OC_DbFiledVal_Ret_StrVal(RsTmp.Item("快捷键")) <> "" Then
                    MyFindRecords = MyFindRecords + 1
                    ' Both arrays are resized together to keep the key at index n paired with its
                    ' function name at index n. Because MyFindRecords restarts at -1 on every
                    ' call, reloading shrinks them to the current count.
                    ReDim Preserve LS_ShortCutKeys(MyFindRecords)
                    ReDim Preserve LS_ShortCutKeys_Name(MyFindRecords)
                    LS_ShortCutKeys(MyFindRecords) = RsTmp.Item("快捷键")
                    LS_ShortCutKeys_Name(MyFindRecords) = RsTmp.Item("功能名称")
                End If
            Loop

        Catch ex As Exception
            ' A failure partway through leaves the rows already read applied and the shortcut
            ' arrays only partly rebuilt.
            MessageBox.Show("读取零售参数失败！" & vbNewLine & ex.Message)
        Finally
            Me.FlowLayoutPanel_Btn.Visible = True
            ' The line above is overridden at once. In the end the panel is visible only when
            ' LOC_Int_qt_disp_btn equals 1.
            Me.FlowLayoutPanel_Btn.Visible = IIf(LOC_Int_qt_disp_btn = 1, True, False)
            If Not IsNothing(RsTmp) Then
                RsTmp.Close()
            End If
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Function keys F1–F12 are reported whatever modifiers are held, so Alt+F4 sends "F4". Letter
    ''' keys are reported only together with Alt, in the separate block below.
    ''' </summary>
    Private Sub me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        '************************判断快捷键***********************
        Select Case e.KeyCode
            Case Keys.F1
                Proc_ShortCutKeys("F1")
            Case Keys.F2
                Proc_ShortCutKeys("F2")
            Case Keys.F3
                Proc_ShortCutKeys("F3")
            Case Keys.F4
                Proc_ShortCutKeys("F4")
            Case Keys.F5
                Proc_ShortCutKeys("F5")
            Case Keys.F6
                Proc_ShortCutKeys("F6")
            Case Keys.F7
                Proc_ShortCutKeys("F7")
            Case Keys.F8
                Proc_ShortCutKeys("F8")
            Case Keys.F9
                Proc_ShortCutKeys("F9")
            Case Keys.F10
                Proc_ShortCutKeys("F10")
            Case Keys.F11
                Proc_ShortCutKeys("F11")
            Case Keys.F12
                Proc_ShortCutKeys("F12")
        End Select

        ' Keys.F here is the letter F, distinct from Keys.F1–F12. Alt+F1 therefore matches only
        ' the first Select and sends "F1".
        If e.Alt Then
            Select Case e.KeyCode
                Case Keys.A
                    Proc_ShortCutKeys("Alt + A")
                Case Keys.B
                    Proc_ShortCutKeys("Alt + B")
                Case Keys.C
                    Proc_ShortCutKeys("Alt + C")
                Case Keys.D
                    Proc_ShortCutKeys("Alt + D")
                Case Keys.E
                    Proc_ShortCutKeys("Alt + E")
                Case Keys.F
                    Proc_ShortCutKeys("Alt + F")
                Case Keys.G
                    Proc_ShortCutKeys("Alt + G")
                Case Keys.H
                    Proc_ShortCutKeys("Alt + H")
                Case Keys.I
                    Proc_ShortCutKeys("Alt + I")
                Case Keys.J
                    Proc_ShortCutKeys("Alt + J")
                Case Keys.K
                    Proc_ShortCutKeys("Alt + K")
                Case Keys.L
                    Proc_ShortCutKeys("Alt + L")
                Case Keys.M
                    Proc_ShortCutKeys("Alt + M")
                Case Keys.N
                    Proc_ShortCutKeys("Alt + N")
                Case Keys.O
                    Proc_ShortCutKeys("Alt + O")
                Case Keys.P
                    Proc_ShortCutKeys("Alt + P")
                Case Keys.Q
                    Proc_ShortCutKeys("Alt + Q")

                Case Keys.R
                    Proc_ShortCutKeys("Alt + R")
                Case Keys.S
                    Proc_ShortCutKeys("Alt + S")
                Case Keys.T
                    Proc_ShortCutKeys("Alt + T")
                Case Keys.U
                    Proc_ShortCutKeys("Alt + U")
                Case Keys.V
                    Proc_ShortCutKeys("Alt + V")
                Case Keys.W
                    Proc_ShortCutKeys("Alt + W")
                Case Keys.X
                    Proc_ShortCutKeys("Alt + X")
                Case Keys.Y
                    Proc_ShortCutKeys("Alt + Y")
                Case Keys.Z
                    Proc_ShortCutKeys("Alt + Z")
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Handles Ctrl+letter through the control character it produces, and maps the operator keys
    ''' and the space bar to their stored key names.
    ''' </summary>
    Private Sub frmqt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Matches only when Alt is the sole modifier held. Alt with Shift or Ctrl does not match.
        If Control.ModifierKeys = Keys.Alt Then
            ' CByte("1") converts the string to the number 1, not to the code of the character
            ' "1". So this matches the character with code 1, not the digit key.
            Dim kk As Byte = System.Text.Encoding.Default.GetBytes(e.KeyChar)(0)
            If kk = CByte("1") Then
                MessageBox.Show("Alt + A")
            End If
        End If

        ' Ctrl+letter produces control characters 1–26 for A–Z. Example: Ctrl+C gives KeyChar code
        ' 3, its first byte is 3, which equals CByte("3"), so "Ctrl + C" is sent. Holding Shift as
        ' well makes the modifier test fail.
        If Control.ModifierKeys = Keys.Control Then
            Dim kk As Byte = System.Text.Encoding.Default.GetBytes(e.KeyChar)(0)
            If kk = CByte("1") Then
                Proc_ShortCutKeys("Ctrl + A")
            ElseIf kk = CByte("2") Then
                Proc_ShortCutKeys("Ctrl + B")
            ElseIf kk = CByte("3") Then
                Proc_ShortCutKeys("Ctrl + C")
            ElseIf kk = CByte("4") Then
                Proc_ShortCutKeys("Ctrl + D")
            ElseIf kk = CByte("5") Then
                Proc_ShortCutKeys("Ctrl + E")
            ElseIf kk = CByte("6") Then
                Proc_ShortCutKeys("Ctrl + F")
            ElseIf kk = CByte("7") Then
                Proc_ShortCutKeys("Ctrl + G")
            ElseIf kk = CByte("8") Then
                Proc_ShortCutKeys("Ctrl + H")
            ElseIf kk = CByte("9") Then
                Proc_ShortCutKeys("Ctrl + I")
            ElseIf kk = CByte("10") Then
                Proc_ShortCutKeys("Ctrl + J")
            ElseIf kk = CByte("11") Then
                Proc_ShortCutKeys("Ctrl + K")
            ElseIf kk = CByte("12") Then
                Proc_ShortCutKeys("Ctrl + L")
            ElseIf kk = CByte("13") Then
                Proc_ShortCutKeys("Ctrl + M")
            ElseIf kk = CByte("14") Then
                Proc_ShortCutKeys("Ctrl + N")
            ElseIf kk = CByte("15") Then
                Proc_ShortCutKeys("Ctrl + O")
            ElseIf kk = CByte("16") Then
                Proc_ShortCutKeys("Ctrl + P")
            ElseIf kk = CByte("17") Then
                Proc_ShortCutKeys("Ctrl + Q")
            ElseIf kk = CByte("18") Then
                Proc_ShortCutKeys("Ctrl + R")
            ElseIf kk = CByte("19") Then
                Proc_ShortCutKeys("Ctrl + S")
            ElseIf kk = CByte("20") Then
                Proc_ShortCutKeys("Ctrl + T")
            ElseIf kk = CByte("21") Then
                Proc_ShortCutKeys("Ctrl + U")
            ElseIf kk = CByte("22") Then
                Proc_ShortCutKeys("Ctrl + V")
            ElseIf kk = CByte("23") Then
                Proc_ShortCutKeys("Ctrl + W")
            ElseIf kk = CByte("24") Then
                Proc_ShortCutKeys("Ctrl + X")
            ElseIf kk = CByte("25") Then
                Proc_ShortCutKeys("Ctrl + Y")
            ElseIf kk = CByte("26") Then
                Proc_ShortCutKeys("Ctrl + Z")
            End If
        Else


            ' Reached whenever the modifier state is not exactly Control, including the Alt-only
            ' case above.
            Select Case e.KeyChar '*******************设置替代键*******************

                Case "+"
                    ' Handled is set only when the key is in use as a shortcut, so an unassigned
                    ' "+" is still typed into the focused control. Proc_ShortCutKeys is called
                    ' either way.
                    If Check_ShortCutKyes_Use("+") Then
                        e.Handled = True
                    End If
                    Proc_ShortCutKeys("+")
                Case "/"
                    If Check_ShortCutKyes_Use("/") Then
                        e.Handled = True
                    End If
                    Proc_ShortCutKeys("/")
                Case "*"
                    If Check_ShortCutKyes_Use("*") Then
                        e.Handled = True
                    End If
                    Proc_ShortCutKeys("*")
                Case "-"
                    If Check_ShortCutKyes_Use("-") Then
                        e.Handled = True
                    End If
                    Proc_ShortCutKeys("-")
                Case "="
                    If Check_ShortCutKyes_Use("=") Then
                        e.Handled = True
                    End If
                    Proc_ShortCutKeys("=")
                Case "\"
                    If Check_ShortCutKyes_Use("\") Then
                        e.Handled = True
                    End If
                    Proc_ShortCutKeys("\")
                ' The space bar is looked up under the name "空格" rather than " ", so the stored
                ' shortcut text must use that word.
                Case " "
                    If Check_ShortCutKyes_Use("空格") Then
                        e.Handled = True
                    End If
                    Proc_ShortCutKeys("空格")
            End Select


        End If


    End Sub

#End Region

End Class
