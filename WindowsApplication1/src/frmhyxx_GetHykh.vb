' A dialog that gets one member card number and returns it in txthykh with DialogResult OK. OK
' (button or F2) passes the text through OC_Str_Rules, then rejects entry that took too long when
' the input mode is not "手工录入". It then queries [会员信息] for cards that are not stopped and needs
' the result to narrow to one card, either directly or through the Get_Simp_Hykh picker.
' Check_hykh then runs the card checks. Constructor flags decide whether empty input is accepted,
' whether the password is asked and whether unpaid debt is offered for settlement.
Option Compare Text
Imports System.Data.OleDb
Public Class frmhyxx_GetHykh
    ''' <summary>
    ''' Start time of the current card entry. It is reset whenever the box is empty or takes its first
    ''' character, so the elapsed time at OK covers only the typing of the present number.
    ''' </summary>
    Dim DS As DateTime = Now
    Dim hy As New Class_hy
    Dim Have_LsQkWf_Prompt_FLag As Boolean = False
    ''' <summary>
    ''' Only the value "存入" skips the usage-time, sale-count and password checks in Check_hykh;
    ''' every other value, including this default, runs them.
    ''' </summary>
    Dim Ywlx As String = "消费"
    Dim Check_Pass_Flag As Boolean = True
    ''' <summary>
    ''' When True, OK on an empty box closes with DialogResult OK and leaves the text empty.
    ''' </summary>
    Dim Allow_Emp_Val_Flag As Boolean = False
    ''' <summary>
    ''' The four arguments only set the fields; nothing is checked until OK is pressed.
    ''' </summary>
    Public Sub New(ByVal _Have_LsQkWf_Prompt_FLag As Boolean, ByVal _Ywlx As String, ByVal _Check_Pass_Flag As Boolean _
                   , ByVal _Allow_Emp_Val_Flag As Boolean)
        InitializeComponent()

        MyProg.Mdl_公共子程序.SetIcon(Me)
        Check_Pass_Flag = _Check_Pass_Flag
        Have_LsQkWf_Prompt_FLag = _Have_LsQkWf_Prompt_FLag
        Ywlx = _Ywlx
        Allow_Emp_Val_Flag = _Allow_Emp_Val_Flag '允许为空
        MyProg.Mdl_公共子程序.PlaySound_Text(Loc_Str_Soundext_Hy_input_hykh, False)
    End Sub


    ''' <summary>
    ''' The shortcuts pass Nothing as the event arguments, which none of the called handlers reads.
    ''' </summary>
    Private Sub me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                btnok_Click(Me, Nothing)
            Case Keys.F8
                BtnSelect_hykh_Click(Me, Nothing)
            Case Keys.F5
                btnaddhy_Click(Me, Nothing)
        End Select
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub txthykh_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txthykh.GotFocus
        If Me.txthykh.Text = "" Then
            DS = Now
        End If
    End Sub
    Private Sub txthykh_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txthykh.TextChanged
        If Me.txthykh.Text.Length <= 1 Then
            DS = Now
        End If
    End Sub


    ''' <summary>
    ''' The checks run in a fixed order: stopped card, then usage time, sale count and password.
    ''' Each failure except a cancelled password dialog shows a message and returns focus to the
    ''' box. The debt prompt never rejects: answering No, or closing the settlement form in any way,
    ''' still returns True.
    ''' </summary>
    Private Function Check_hykh(ByVal hykh As String) As Boolean
        If hy.Is_Stop_Flag(hykh) = True Then
            MessageBox.Show("当前会员已被停用！")
            txthykh.Focus()
            Return False
        End If


        Select Case Ywlx
            Case "存入"
            Case Else
                If hy.Check_Hy_Use_Time(hykh) = False Then
                    MessageBox.Show("当前会员有限制使用时间段，现在不可以使用！")
                    txthykh.Focus()
                    Return False
                End If
                If hy.Check_Hy_Sale_Times(hykh) = False Then
                    MessageBox.Show("当前会员的消费次数已用完，不可以再使用！")
                    txthykh.Focus()
                    Return False
                End If

                If Check_Pass_Flag = True Then
                    If hy.Check_Hy_Pass(hykh, "") = False Then '密码效验
                        ' The dialog gets the box text, which btnok_Click has already replaced
                        ' with the resolved card number.
                        Dim FRM As New frmhyxx_CheckPass(txthykh.Text)
                        If FRM.ShowDialog() <> DialogResult.OK Then
                            Return False
                        End If
                    End If
                End If
        End Select

        If Have_LsQkWf_Prompt_FLag = True Then
            Dim LS_QK_Je As Decimal = hy.HY_Read_LsWfJe(hykh)
            If LS_QK_Je > 0 Then
                If System.Windows.Forms.MessageBox.Show("当前会员还有 " & LS_QK_Je.ToString(LOA_Str_dj_xsd) & " 元未结清，现在要进行结清欠款吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then
                    Return True

                End If
                Dim FRM1 As New Frmqt_Hy_Lsqk_Js(hykh)
                FRM1.ShowDialog()
            End If
        End If

        Return True
    End Function

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click


        ' Normalising runs before the empty test, so text that the rule reduces to "" is handled
        ' as empty input.
        Me.txthykh.Text = MyProg.Mdl_公共子程序.OC_Str_Rules(Me.txthykh.Text)


        Dim SS As String = ""
        Dim ii As Integer
        Dim sql As String
        Dim sds As OleDb.OleDbDataReader = Nothing

        If Me.txthykh.Text = "" Then
            If Allow_Emp_Val_Flag = False Then
                MyProg.Mdl_公共子程序.PlaySound_Text(Loc_Str_Soundext_Hy_input_hykh, False)
                MessageBox.Show("请先录入卡号！")
                Me.txthykh.Focus()
            Else
                Me.DialogResult = DialogResult.OK
            End If
            Exit Sub
        End If

        If Loc_Str_Qtls_hykh_input_mode <> "手工录入" Then
            Try
                Dim NS As DateTime = Now
                ' The elapsed time is taken directly from the difference of the two instants in
                ' milliseconds. Example: 10:00:00.900 to 10:00:01.100 gives lms=200.
                Dim TS As Integer = DateDiff("s", DS, NS)
                Dim MS As Integer = NS.Millisecond - DS.Millisecond
                Dim lms As Integer = CInt((NS - DS).TotalMilliseconds)
                ' Example: with a limit of 500 and DS taken 800 ms before OK, lms=800 exceeds it,
                ' so the box is cleared and the user must enter the card again.
                If lms > LOC_Int_Qtls_hykh_input_time Then
                    MsgBox("请使用刷卡或扫描的方式录入！")
                    Me.txthykh.Text = ""
                    Me.txthykh.Focus()
                    Exit Sub
                End If
            Catch ex As Exception
                MsgBox("请使用刷卡或扫描的方式录入！")
                Me.txthykh.Text = ""
                Me.txthykh.Focus()
                Exit Sub
            End Try
        End If

        ' Doubling apostrophes keeps a quote in the input inside the SQL string literal.
        Dim Sql_hykh As String = txthykh.Text.Replace("'", "''")
        ' Mode 1 matches the text anywhere in eight fields. Any other value needs an exact card
        ' number.
        If LOC_Int_QTLS_HYKH_find = 1 Then
            sql = "select 会员卡号 from [会员信息] where " & _
                " ([备注] like '%" & Sql_hykh & "%'" & _
                " or [拼音字母] like '%" & Sql_hykh & "%'" & _
                " or [会员卡号] like '%" & Sql_hykh & "%'" & _
                " or [姓名] like '%" & Sql_hykh & "%'" & _
                " or [证件号] like '%" & Sql_hykh & "%'" & _
                " or [联系电话] like '%" & Sql_hykh & "%' " & _
                " or [手机] like '%" & Sql_hykh & "%'" & _
                " or [联系地址] like '%" & Sql_hykh & "%')"
        Else
            sql = "select 会员卡号 from [会员信息]  where"
            sql += "  [会员卡号] = '" & Sql_hykh & "'"
        End If
        ' This is appended in both branches. In the fuzzy branch the OR group is parenthesised, so
        ' the stopped filter applies to every field.
        sql += " and 停用 =false "

        If IsNothing(sds) = False Then
            sds.Close()
        End If


        CNmain.RunSql(sql, sds)

        ' Rows are counted and the last card number is kept, so when ii=1, SS holds the single
        ' match.
        ii = 0
        While sds.Read
            ii += 1
            SS = sds("会员卡号")
        End While
        sds.Close()

        If ii = 0 Then
            System.Windows.Forms.MessageBox.Show("不能找到满足条件的卡号，请检查！")
            Me.txthykh.Focus()
            Exit Sub
        ElseIf ii = 1 Then
            Me.txthykh.Text = SS
        ElseIf ii > 1 Then
            ' Several matches are only settled by the picker in "手工录入" mode. Otherwise the user
            ' must swipe or scan a card that is unique.
            If Loc_Str_Qtls_hykh_input_mode <> "手工录入" Then
                System.Windows.Forms.MessageBox.Show("不能唯一识别到一个卡号，请使用刷卡或扫描的方式录入！")
                Exit Sub
            Else
                txthykh.Text = hy.Get_Simp_Hykh(txthykh.Text, "综合查询")
                If Me.txthykh.Text <> "" Then
                    SS = Me.txthykh.Text
                Else
                    Exit Sub
                End If
            End If
        Else
            Exit Sub
        End If

        ' This replaces the partial search text with the full card number before the checks, so
        ' the caller reads the resolved number.
        Me.txthykh.Text = SS

        If Check_hykh(Me.txthykh.Text) = False Then Exit Sub

        Me.DialogResult = DialogResult.OK

    End Sub
    ''' <summary>
    ''' A card chosen in the picker goes through btnok_Click again, including the query and
    ''' Check_hykh.
    ''' </summary>
    Private Sub BtnSelect_hykh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_hykh.Click
        If Loc_Str_Qtls_hykh_input_mode <> "手工录入" Then
            System.Windows.Forms.MessageBox.Show("请使用刷卡或扫描的方式录入！")
            Exit Sub
        End If
        txthykh.Text = hy.Get_Simp_Hykh(txthykh.Text, "综合查询")
        If Me.txthykh.Text <> "" Then
            btnok_Click(Me, Nothing)
        Else
            Exit Sub
        End If

    End Sub

    Private Sub frmhyxx_GetHykh_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' The test needs Control to be the only modifier held, so Ctrl+Shift combinations are not
        ' caught. In non-manual mode the character is replaced with Chr(0).
        If Control.ModifierKeys = Keys.Control Then
            If Loc_Str_Qtls_hykh_input_mode <> "手工录入" Then
                e.KeyChar = Chr(0)
                System.Windows.Forms.MessageBox.Show("请使用刷卡或扫描的方式录入！")
                Exit Sub
            Else

            End If
        Else

        End If
    End Sub
    ''' <summary>
    ''' This wires the on-screen number pad to txthykh. Without a touch screen the keypad panel is
    ''' hidden and the form shrinks to the input panel plus 50 pixels.
    ''' </summary>
    Private Sub me_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Uc_input_Num1.Input_Box = Me.txthykh
        If MyProg.Mdl_公共子程序.Check_Is_TouchScreen_LS_Windows = False Then
            PanKey.Visible = False
            Me.Height = Paninput.Height + 50
        End If
        MyProg.Mdl_公共子程序.Set_Window_Black_White(Me)

    End Sub
    ''' <summary>
    ''' This opens the add-member window only. No new card number is written into txthykh.
    ''' </summary>
    Private Sub btnaddhy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaddhy.Click
        Dim FRM As New Class_hy
        FRM.OPEN_window_HY_Add()

    End Sub


End Class
