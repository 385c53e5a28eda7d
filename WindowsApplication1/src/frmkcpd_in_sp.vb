' Lets the user pick products for stock counting in the warehouse named in the constructor, and
' fills the public arrays Spbh and SL with each matching product code and a quantity. Find_sp
' builds the query from the option buttons, the not-yet-counted checkbox and the filter from
' UC_find_windows_sp1, then reads the rows through CNmain.RunSql. The filled entries run from
' index 0 through Rec_num.
Option Compare Text
Imports WindowsApplication1.MyProg

Public Class frmkcpd_in_sp
    Private SqlStr As New Text.StringBuilder
    Private Dt As New DataTable
    ''' <summary>
    ''' -1 means no rows have been read. Each row raises it before the arrays grow, so the first row
    ''' lands at index 0.
    ''' </summary>
    Public Rec_num As Integer = -1
    Public Spbh() As String
    Public SL() As Decimal
    Public Sub New(ByVal pdckname As String)
        InitializeComponent()
        SetIcon(Me)
        ' This label text is the warehouse name used in every warehouse filter in Find_sp.
        LBCK.Text = pdckname
    End Sub

    Private Sub my_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtSL.Text = "0"
        Fill_Uc_Find_windows_Sp(UC_find_windows_sp1)
    End Sub

    Private Sub UC_find_windows_sp1_Resize(sender As Object, e As EventArgs) Handles UC_find_windows_sp1.Resize
        ' The panel grows to fit the find control but is never shorter than 200, and the form
        ' keeps a 50 margin below it.
        Pan_find.Height = UC_find_windows_sp1.Height + UC_find_windows_sp1.Top
        If Pan_find.Height < 200 Then Pan_find.Height = 200
        Me.Height = Pan_find.Top + Pan_find.Height + 50
    End Sub

    Private Sub Find_sp(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        Dim End_Sqlstr As String = ""
        Dim T_Sqlstr As String
        Dim myreader As OleDb.OleDbDataReader = Nothing
        Me.Cursor = Cursors.WaitCursor
        Try
            SqlStr = New System.Text.StringBuilder
            If optkcsl_0.Checked Then
                SqlStr.Append("select " & _
                        "[新商品信息].[商品编号] " & _
                        "from [新商品信息]  ")
                If chkno_pd.Checked Then
                    ' Leaves out products already listed as counted for this warehouse. Quotes are
                    ' doubled so a name such as O'Neil stays one literal.
                    End_Sqlstr = End_Sqlstr & " and [新商品信息].[商品编号] not in ( select [商品编号] from  [盘点过商品清单] where [仓库]='" & LBCK.Text.Replace("'", "''") & "' )"
                End If
                Select Case Find_Type.ToLower
                    Case "sql"
                        T_Sqlstr = UC_find_windows_sp1.Get_SQLstr("", LBCK.Text)
                        If T_Sqlstr <> "" Then
                            End_Sqlstr = End_Sqlstr + " and " + T_Sqlstr
                        End If
                    Case "outform_in_sqlstr"
                        ' This replaces any not-counted condition built above with the caller's
                        ' string.
                        End_Sqlstr = Outform_in_Sqlstr
                End Select
                ' Each condition is added with a leading " and". The first one is turned into a
                ' where clause: " and X" becomes " where  X".
                If End_Sqlstr.StartsWith(" and") Then
                    End_Sqlstr = " where " & End_Sqlstr.Substring(4)
                End If
                SqlStr.Append(End_Sqlstr)
                SqlStr.Append(" order by [新商品信息].[商品编号] ")
            Else
                SqlStr.Append("select " & _
                        "[新商品信息].[商品编号],[wj仓库].[数量] from [新商品信息] left join [wj仓库] on  [新商品信息].[商品编号]=[wj仓库].[商品编号] ")
                ' This branch already has a where clause, so the added " and" conditions are used
                ' as they are.
                SqlStr.Append(" where 仓库='" & LBCK.Text.Replace("'", "''") & "'")
                If chkno_pd.Checked Then
                    End_Sqlstr = End_Sqlstr & " and [新商品信息].[商品编号] not in ( select [商品编号] from  [盘点过商品清单] where [仓库]='" & LBCK.Text.Replace("'", "''") & "' )"
                End If
                Select Case Find_Type.ToLower
                    Case "sql"
                        T_Sqlstr = UC_find_windows_sp1.Get_SQLstr("", LBCK.Text)
                        If T_Sqlstr <> "" Then
                            End_Sqlstr = End_Sqlstr + " and " + T_Sqlstr
                        End If
                    Case "outform_in_sqlstr"
                        End_Sqlstr = Outform_in_Sqlstr
                End Select
                SqlStr.Append(End_Sqlstr)
                SqlStr.Append(" order by [新商品信息].[商品编号] ")
            End If

            CNmain.RunSql(SqlStr.ToString, myreader)
            If Not myreader.HasRows Then
                Exit Sub
            End If
            While myreader.Read
                Rec_num = Rec_num + 1
                ' ReDim Preserve copies both arrays for every row, so the cost grows with the
                ' square of the row count.
                ReDim Preserve Spbh(Rec_num)
                ReDim Preserve SL(Rec_num)
                Spbh(Rec_num) = myreader("商品编号").ToString
                ' In this mode every product gets the quantity typed in txtSL, and text that is
                ' not a number gives 0.
                If optkcsl_0.Checked Then
                    Try
                        SL(Rec_num) = CDec(txtSL.Text)
                    Catch ex As Exception
                        SL(Rec_num) = 0
                    End Try
                Else
                    SL(Rec_num) = OC_DbFiledVal_Ret_DecimalVal(myreader("数量"))
                End If
            End While
        Catch ex As Exception
            MsgBox("列出商品操作出错！" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(myreader) Then
                myreader.Close()
            End If
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        Me.Cursor = Cursors.WaitCursor
        Call Find_sp("sql")
        ' OK is returned after the search even if it failed or found no rows.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
