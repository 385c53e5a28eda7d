' Mirrors the rows of a document grid into the 临时单据 table through CNsys, keyed by the document
' string 生成日期 and the row number 序号. Every function skips its work and returns True when
' LOC_Int_pfjh_tempfile is 0. Re_Creat_ALL rebuilds a document's whole set by calling Del_ALL and
' then inserting each grid row through Add_Rec. The other functions insert, edit or delete single
' rows, or change a field held on every row of the document.
Option Compare Text
Imports System.Data.OleDb
Namespace MyTempSave
Module Mdl_临时文件





    ''' <summary>
    ''' Inserts one row from Stu_TempSave's fields; numeric fields and TH_Flag are concatenated into
    ''' the SQL unquoted, while text fields are quoted with single quotes doubled.
    ''' </summary>
    Public Function Add_Rec(ByVal Stu_TempSave As _TempSave) As Boolean
        If LOC_Int_pfjh_tempfile = 0 Then Return True

        Try
            Dim SqlStr = "insert into 临时单据 (生成日期,单位名称,业务类型,仓库,序号,商品编号,颜色,尺码,数量,单价,折扣,退货)" & _
                        " values ('" & Replace(Stu_TempSave.Djbh_RQ, "'", "''") & "','" & Replace(Stu_TempSave.dwmc, "'", "''") & "','" & Replace(Stu_TempSave.Ywlx, "'", "''") & "','" & Replace(Stu_TempSave.Ck, "'", "''") & "'" & _
                        "," & Stu_TempSave.RowNum & ",'" & Replace(Stu_TempSave.Spbh, "'", "''") & "','" & Replace(Stu_TempSave.Ys, "'", "''") & "','" & Replace(Stu_TempSave.Cm, "'", "''") & "'" & _
                        "," & Stu_TempSave.SL & "," & Stu_TempSave.Dj & "," & Stu_TempSave.ZK & "," & Stu_TempSave.TH_Flag & ")"
            CNsys.RunSql(SqlStr)
            Return True
        Catch ex As Exception
            MessageBox.Show("临时记录增加失败" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function


    Public Function Re_Creat_ALL(ByVal Djbh_RQ As String, ByVal dwmc As String, ByVal Ck As String, ByVal Ywlx As String, ByVal TH_Flag As Boolean, ByRef DGV As DataGridView) As Boolean
        If LOC_Int_pfjh_tempfile = 0 Then Return True
        Try
            ' Deleting first keeps rows from an earlier save of the same document from remaining
            ' alongside the new ones.
            Call Del_ALL(Djbh_RQ)

            ' One _TempSave is filled with the document-level fields once, and only its per-row
            ' fields are reassigned inside the loop.
            Dim Stu_Temp As New _TempSave
            Stu_Temp.Djbh_RQ = Djbh_RQ
            Stu_Temp.dwmc = dwmc
            Stu_Temp.Ywlx = Ywlx
            Stu_Temp.Ck = Ck
            Stu_Temp.TH_Flag = TH_Flag
            For Each SdRow As DataGridViewRow In DGV.Rows
                Stu_Temp.RowNum = SdRow.Cells("序号").Value
                Stu_Temp.Spbh = SdRow.Cells("商品编号").Value
                Stu_Temp.Ys = SdRow.Cells("颜色").Value
                Stu_Temp.Cm = SdRow.Cells("尺码").Value
                Stu_Temp.Dj = 0
                Stu_Temp.ZK = 0
                ' The quantity column depends on the document type. For the five listed types only
                ' a quantity is copied and price and discount stay 0, while any other type also
                ' copies 单价 and 折扣 from the grid.
                Select Case Ywlx
                    Case YwDj_Type.Bs_zsd
                        Stu_Temp.SL = SdRow.Cells("报损数量").Value
                    Case YwDj_Type.By_zsd
                        Stu_Temp.SL = SdRow.Cells("报溢数量").Value
                    Case YwDj_Type.Db_zsd
                        Stu_Temp.SL = SdRow.Cells("调拨数量").Value
                    Case YwDj_Type.Pd_zsd
                        Stu_Temp.SL = SdRow.Cells("盘点数量").Value
                    Case YwDj_Type.Zc_zsd
                        Stu_Temp.SL = SdRow.Cells("数量").Value
                    Case Else
                        Stu_Temp.SL = SdRow.Cells("数量").Value
                        Stu_Temp.Dj = SdRow.Cells("单价").Value
                        Stu_Temp.ZK = SdRow.Cells("折扣").Value
                End Select

                Call Mdl_临时文件.Add_Rec(Stu_Temp)
            Next

            Return True
        Catch ex As Exception
            MessageBox.Show("临时记录删除全部记录失败" & vbCrLf & ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Changes quantity, price and discount of the one row numbered RowNum within the document.
    ''' </summary>
    Public Function Chg_SL_DJ_ZK(ByVal Djbh_RQ As String, ByVal RowNum As Integer, ByVal NewSL As Decimal, ByVal NewDJ As Decimal, ByVal NewZK As Decimal) As Boolean
        If LOC_Int_pfjh_tempfile = 0 Then Return True
        Try
            Dim SqlStr = "update 临时单据 set 数量=" & NewSL & " , 单价=" & NewDJ & " , 折扣=" & NewZK & " where 生成日期= '" & Replace(Djbh_RQ, "'", "''") & "' and  序号=" & RowNum
            Console.WriteLine(SqlStr)
            CNsys.RunSql(SqlStr)
            Return True
        Catch ex As Exception
            MessageBox.Show("临时记录更改记录失败" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Unit name and warehouse are stored on each row, so this function and Chg_CK rewrite the
    ''' field on every row of the document at once.
    ''' </summary>
    Public Function Chg_dwmc(ByVal Djbh_RQ As String, ByVal NewDwmc As String) As Boolean
        If LOC_Int_pfjh_tempfile = 0 Then Return True

        Try
            Dim SqlStr As String
            SqlStr = "update 临时单据 set 单位名称='" & Replace(NewDwmc, "'", "''") & "' where 生成日期='" & Replace(Djbh_RQ, "'", "''") & "' "
            CNsys.RunSql(SqlStr)
            Return True
        Catch ex As Exception
            MessageBox.Show("临时记录更改单位名称失败" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function
    Public Function Chg_CK(ByVal Djbh_RQ As String, ByVal NewCk As String) As Boolean
        If LOC_Int_pfjh_tempfile = 0 Then Return True

        Try
            Dim SqlStr As String
            SqlStr = "update 临时单据 set 仓库='" & Replace(NewCk, "'", "''") & "' where 生成日期='" & Replace(Djbh_RQ, "'", "''") & "' "
            CNsys.RunSql(SqlStr)
            Return True
        Catch ex As Exception
            MessageBox.Show("临时记录更改单位名称失败" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function


    Public Function Del_Rec(ByVal Djbh_RQ As String, ByVal RowNum As Integer) As Boolean
        If LOC_Int_pfjh_tempfile = 0 Then Return True

        Try
            Dim SqlStr As String
            ' Example: deleting row 3 of 5 renumbers rows 4 and 5 to 3 and 4, so 序号 stays without
            ' gaps for later calls that address rows by number.
            SqlStr = "delete * from 临时单据 where 生成日期='" & Replace(Djbh_RQ, "'", "''") & "' and  序号=" & RowNum
            CNsys.RunSql(SqlStr)
            ' 重新排序
            SqlStr = "update 临时单据 set 序号=序号-1 where 生成日期='" & Replace(Djbh_RQ, "'", "''") & "' and  序号>" & RowNum
            CNsys.RunSql(SqlStr)
            Return True
        Catch ex As Exception
            MessageBox.Show("临时记录删除记录失败" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Removes every row of the document and is also the first step of Re_Creat_ALL.
    ''' </summary>
    Public Function Del_ALL(ByVal Djbh_RQ As String) As Boolean
        If LOC_Int_pfjh_tempfile = 0 Then Return True

        Try
            Dim SqlStr As String
            SqlStr = "delete * from 临时单据 where 生成日期='" & Replace(Djbh_RQ, "'", "''") & "'"
            CNsys.RunSql(SqlStr)
            Return True
        Catch ex As Exception
            MessageBox.Show("临时记录删除全部记录失败" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

End Module
End Namespace
