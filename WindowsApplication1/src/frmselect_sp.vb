' Builds a list of product, colour and size rows, each carrying the quantity typed in the quantity
' box, into the shared Ret_Input_Val array for the calling form. The constructor turns on
' stocktake mode for the two stocktake document types, showing the warehouse name and the counted
' or uncounted selector. Find_sp turns the find control's filter into a product number subquery,
' reads the matching rows, merges them by the selected state and sets Rec_num. The find button
' runs Find_sp, asks the user to confirm the row count and closes the dialog with OK only on Yes.
' Option Compare Text makes every string comparison here ignore case, including the state text
' checks and the product, colour and size matching.
Option Compare Text
Imports System.Data.OleDb
Public Class frmselect_sp
    Dim Ywlx As String = "" '入库类型
    ''' <summary>
    ''' Zero-based upper bound of Ret_Input_Val, or -1 when nothing was found, so the row count is
    ''' Rec_num + 1.
    ''' </summary>
    Public Rec_num As Integer = -1
    Dim DjType As String
    Public Sub New(ByVal _DjType As String, ByVal Ckname As String)
        InitializeComponent()
        MyProg.Mdl_公共子程序.SetIcon(Me)
        DjType = _DjType
        ' The panel stays hidden for other document types, and Find_sp passes the warehouse name
        ' to the filter only while this panel is visible.
        PanPd.Visible = False
        Select Case DjType
            Case YwDj_Type.Pd_zsd, YwDj_Type.Pd_ydd
                LBSLName.Text = "盘点数量:"
                cmbpdstate.Items.Clear()
                cmbpdstate.Items.Add("所有商品")
                cmbpdstate.Items.Add("已盘点过的商品")
                cmbpdstate.Items.Add("未盘点过的商品")
                cmbpdstate.Text = "所有商品"
                LbPdCkName.Text = Ckname
                PanPd.Visible = True
        End Select

    End Sub

    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click

        If Find_sp() = False Then Return

        If Rec_num = -1 Then
            MessageBox.Show("没有找到符号条件的商品！")
            Return
        Else
            ' For example, three rows give Rec_num 2 and the prompt shows 3; answering No clears
            ' both values so the caller sees no result.
            If MessageBox.Show("找到符号条件的商品:" & (Rec_num + 1).ToString & "种，您确认要导入吗？", "导入", MessageBoxButtons.YesNo) = DialogResult.No Then
                Rec_num = -1
                Ret_Input_Val = Nothing
                Return
            End If
        End If
        ' Setting DialogResult closes the form when it is shown modally, handing Ret_Input_Val and
        ' Rec_num to the caller.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Public Function Find_sp() As Boolean
        Dim DRin As OleDbDataReader = Nothing
        Me.Cursor = Cursors.WaitCursor
        Rec_num = -1
        Try
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            Dim SLJS As Decimal = 0
            If IsNumeric(txtsl.Text) = False Then
                MessageBox.Show("数量填写有误，请检查！")
                Return False
            End If
            ' The text has passed IsNumeric, so this implicit conversion to Decimal does not throw
            ' here.
            SLJS = txtsl.Text
            Dim Sqlstr As String = ""
            Dim Sqlstr2 As String = ""
            Dim Lastsqlstr As String = ""
            Sqlstr2 = "select [商品编号]  from [新商品信息] "
            Sqlstr = UC_find_windows_sp1.Get_SQLstr("", IIf(PanPd.Visible, LbPdCkName.Text, ""))
            If Sqlstr <> "" Then
                Sqlstr2 = Sqlstr2 & " where " & Sqlstr
            End If

            Dim _Ret_Input_Val() As _Ret_Input_Val = Nothing
            Dim icount As Integer = -1

            ' Rows already counted in this warehouse, with single quotes in the warehouse name
            ' doubled for the SQL literal.
            Lastsqlstr = "select 商品编号,颜色,尺码 from 盘点过商品清单 where  仓库='" & LbPdCkName.Text.Replace("'", "''") & "'"

            Lastsqlstr = Lastsqlstr & " and 商品编号 in (" & Sqlstr2 & ")"
            ' Outside the two stocktake types, the counted list is replaced by every colour and
            ' size row of the matched products.
            If DjType <> YwDj_Type.Pd_zsd AndAlso DjType <> YwDj_Type.Pd_ydd Then Lastsqlstr = "select 商品编号,颜色,尺码 from 新商品信息 where 商品编号 in (" & Sqlstr2 & ")"
            If IsNothing(DRin) = False Then DRin.Close()
            CNmain.RunSql(Lastsqlstr, DRin)
            If DRin.HasRows = False Then
                _Ret_Input_Val = Nothing
            Else
                icount = -1
                Do While DRin.Read
                    icount = icount + 1
                    ReDim Preserve _Ret_Input_Val(icount)
                    _Ret_Input_Val(icount).spbh = DRin("商品编号")
                    _Ret_Input_Val(icount).Ys = DRin("颜色")
                    _Ret_Input_Val(icount).Cm = DRin("尺码")
                    _Ret_Input_Val(icount).sl = SLJS
                Loop
            End If

            Dim all_Ret_Input_Val() As _Ret_Input_Val = Nothing
            ' Stock rows in this warehouse with a nonzero quantity, taken as the pool from which
            ' uncounted rows are picked.
            Lastsqlstr = "select 商品编号,颜色,尺码 from spyscmb where  仓库='" & LbPdCkName.Text.Replace("'", "''") & "' and 数量<>0 and 商品编号 in (" & Sqlstr2 & ")"

            If IsNothing(DRin) = False Then DRin.Close()
            CNmain.RunSql(Lastsqlstr, DRin)
            If DRin.HasRows = False Then
                all_Ret_Input_Val = Nothing
            Else
                icount = -1
                Do While DRin.Read
                    icount = icount + 1
                    ReDim Preserve all_Ret_Input_Val(icount)
                    all_Ret_Input_Val(icount).spbh = DRin("商品编号")
                    all_Ret_Input_Val(icount).Ys = DRin("颜色")
                    all_Ret_Input_Val(icount).Cm = DRin("尺码")
                    all_Ret_Input_Val(icount).sl = SLJS
                Loop
            End If
            ' Uncounted means stock rows with a nonzero quantity in this warehouse that have no
            ' matching product, colour and size row in the counted list. 所有商品 takes the counted
            ' rows followed by the uncounted ones; every other state takes the counted rows as they are.
            If cmbpdstate.Text = "未盘点过的商品" OrElse cmbpdstate.Text = "所有商品" Then
                ' Zero-length arrays give GetUpperBound(0) = -1, so the loops below skip cleanly
                ' when either query returned nothing.
                If IsNothing(_Ret_Input_Val) Then ReDim _Ret_Input_Val(-1)
                If IsNothing(all_Ret_Input_Val) Then ReDim all_Ret_Input_Val(-1)
                For i = 0 To all_Ret_Input_Val.GetUpperBound(0)
                    For ii = 0 To _Ret_Input_Val.GetUpperBound(0)
                        ' A blank product number marks the stock row as counted, and Exit For
                        ' stops at the first match.
                        If all_Ret_Input_Val(i).spbh = _Ret_Input_Val(ii).spbh And all_Ret_Input_Val(i).Ys = _Ret_Input_Val(ii).Ys And all_Ret_Input_Val(i).Cm = _Ret_Input_Val(ii).Cm Then
                            all_Ret_Input_Val(i).spbh = ""
                            all_Ret_Input_Val(i).Ys = ""
                            all_Ret_Input_Val(i).Cm = ""
                            Exit For
                        End If
                    Next ii
                Next i
                icount = -1
                Ret_Input_Val = Nothing
                If cmbpdstate.Text = "所有商品" Then
                    ' For example, two counted rows and three stock rows with one match give
                    ' icount 1, then two appended rows at 2 and 3, so Rec_num is 3.
                    Ret_Input_Val = _Ret_Input_Val
                    icount = _Ret_Input_Val.GetUpperBound(0)
                End If
                For i = 0 To all_Ret_Input_Val.GetUpperBound(0)
                    If all_Ret_Input_Val(i).spbh <> "" Then
                        icount = icount + 1
                        ReDim Preserve Ret_Input_Val(icount)
                        Ret_Input_Val(icount) = all_Ret_Input_Val(i)
                    End If
                Next i
                ' If no rows survive, Ret_Input_Val stays Nothing and Rec_num stays -1.
                If IsNothing(Ret_Input_Val) = False Then Rec_num = Ret_Input_Val.GetUpperBound(0)
            Else
                ' Any other state, including the counted-only state, returns the first query's
                ' rows unchanged.
                Ret_Input_Val = _Ret_Input_Val
                If IsNothing(_Ret_Input_Val) = False Then Rec_num = _Ret_Input_Val.GetUpperBound(0)
            End If

            Return True
        Catch ex As Exception
            MsgBox("导入失败！" + vbNewLine + vbNewLine + ex.Message, MsgBoxStyle.Critical)
            ' False makes the find button return without closing the dialog.
            Return False
        Finally
            Prompt_Proc_Close()
            ' Runs on every exit, including the early return after a bad quantity, so the reader
            ' and the wait prompt never stay open.
            If IsNothing(DRin) = False Then DRin.Close()
            Me.Cursor = Cursors.Default
        End Try

    End Function
    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub


    Private Sub frmselect_sp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MyProg.Mdl_公共子程序.Fill_Uc_Find_windows_Sp(UC_find_windows_sp1)
        UC_find_windows_sp1.PanLSJ.Visible = False
        UC_find_windows_sp1.ChkFind_LSJ.Checked = False
        ' Sizes the panel to end at the bottom of the find control, and the resize handler below
        ' repeats this.
        Pan_find.Height = UC_find_windows_sp1.Height + UC_find_windows_sp1.Top
    End Sub

    Private Sub UC_find_windows_sp1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles UC_find_windows_sp1.Resize
        Pan_find.Height = UC_find_windows_sp1.Height + UC_find_windows_sp1.Top
    End Sub
End Class
