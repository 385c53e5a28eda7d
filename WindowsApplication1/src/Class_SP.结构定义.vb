' Defines the record structures shared by Class_SP, plus a check that a set of style codes is
' unique. Check_Zjm_Exist first compares the supplied entries with one another. It then queries
' the spyscmzjm and 新商品信息 tables for each entry, reusing one reader that is closed before every
' new query and again on exit. Option Compare Text makes every string comparison here
' case-insensitive, so "ab" and "AB" count as the same code.
Option Compare Text

Imports System.Data.OleDb

Partial Public Class Class_SP

#Region " 多重款号 "
    ''' <summary>
    ''' One entry to check; under VB string rules, a field left as Nothing compares equal to "" and
    ''' is treated as empty.
    ''' </summary>
    Structure _Zjm
        Dim Spbh As String
        Dim Ys As String
        Dim Cm As String
        Dim Zjm As String
    End Structure

    ''' <summary>
    ''' Returns True when every code is free, and False after showing a message on the first clash
    ''' or on any exception; a Nothing array passes.
    ''' </summary>
    Public Function Check_Zjm_Exist(ByVal SouSpbh As String, ByVal Zjm() As _Zjm) As Boolean
        Dim DR As OleDbDataReader = Nothing
        Try
            If Zjm Is Nothing Then Return True
            ' Pairwise scan: for three entries it compares (0,1), (0,2) and (1,2); with one entry
            ' or an empty array the outer loop does not run.
            For i As Integer = 0 To Zjm.GetUpperBound(0) - 1
                For p As Integer = i + 1 To Zjm.GetUpperBound(0)
                    ' Blank codes are skipped, so several entries without a code do not clash with
                    ' each other.
                    If Zjm(i).Zjm <> "" AndAlso Zjm(i).Zjm = Zjm(p).Zjm Then
                        MessageBox.Show("款式编码:" & Zjm(i).Zjm & " 有多个重复,操作失败!")
                        Return False
                    End If
                Next
            Next
            For i As Integer = 0 To Zjm.GetUpperBound(0)
                ' Entries lacking either a product number or a code get no database check at all.
                If Zjm(i).Spbh = "" Or Zjm(i).Zjm = "" Then
                    Continue For
                End If
                If Zjm(i).Spbh = Zjm(i).Zjm Then
                    MessageBox.Show("款式编码不可以与商品编号相同!")
                    Return False
                End If
                ' Single quotes are doubled so the code stays inside the SQL literal.
                SqlStr = "select top 1 商品编号,颜色,尺码,助记码 from spyscmzjm where 助记码='" & Replace(Zjm(i).Zjm, "'", "''") & "'"
                ' When SouSpbh is given, rows belonging to that product are ignored, so codes it
                ' already holds are not reported as clashes.
                If SouSpbh <> "" Then SqlStr = SqlStr & " and 商品编号<>'" & Replace(SouSpbh, "'", "''") & "'"
                ' The reader left open by the previous query or iteration is closed before DR is
                ' handed to RunSql again.
                If IsNothing(DR) = False Then DR.Close()
                CNmain.RunSql(SqlStr, DR)
                If DR.HasRows Then
                    DR.Read()
                    MessageBox.Show("款式编码:" & Zjm(i).Zjm & " 与商品【" & DR!商品编号 & ",颜色:" & DR!颜色 & ",尺码:" & DR!尺码 & "】 的重复了,操作失败!")
                    Return False
                End If
                ' A code is also rejected if it equals an existing product number in 新商品信息.
                SqlStr = "select top 1 商品编号 from 新商品信息 where 商品编号='" & Replace(Zjm(i).Zjm, "'", "''") & "'"
                If SouSpbh <> "" Then SqlStr = SqlStr & " and 商品编号<>'" & Replace(SouSpbh, "'", "''") & "'"
                If IsNothing(DR) = False Then DR.Close()
                CNmain.RunSql(SqlStr, DR)
                If DR.HasRows Then
                    DR.Read()
                    MessageBox.Show("款式编码:" & Zjm(i).Zjm & " 与商品编号【" & DR!商品编号 & "】 的重复了,操作失败!")
                    Return False
                End If
            Next
            Return True
        Catch ex As Exception
            MessageBox.Show("检查款式编码是否有重复失败!")
            Return False
        Finally
            ' Runs whether the method returned early, finished or failed, so the last reader is
            ' always closed.
            If IsNothing(DR) = False Then DR.Close()
        End Try
    End Function
#End Region

#Region " 复制单价 "
    Public Structure _CopyDj
        Dim spbh As String
        Dim SL As Decimal
        Dim Dj As Decimal
        Dim Zk As Decimal
        Dim Bz As String
    End Structure
#End Region

#Region " 商品 "
    ''' <summary>
    ''' As a structure, an unset instance has Decimal fields at 0, Booleans at False and strings at
    ''' Nothing.
    ''' </summary>
    Public Structure _SP
        Dim Spbh As String
        Dim Txm As String
        Dim Spmc As String
        Dim Spmc_Py As String
        Dim Jj As String
        Dim Hjh As String
        Dim Lb As String
        Dim Cd As String
        Dim Pp As String
        Dim SPjj As String
        Dim Pic_Path_Filename As String
        Dim Dw As String
        Dim Dpj As Decimal
        Dim Lsj As Decimal
        Dim Lszk As Decimal
        Dim ZdLszk As Decimal
        Dim Pfj As Decimal
        Dim Jhj As Decimal
        Dim Zhjhj As Decimal
        Dim Hyj As Decimal
        Dim Cbj As Decimal
        Dim Kcsl As Decimal
        Dim KcXx As Decimal
        Dim KcSx As Decimal
        Dim Fdsp_Flag As Boolean
        Dim Fdl As Decimal
        Dim Jfsp_Flag As Boolean
        Dim TotalJhSL As Decimal
        Dim TotalSaleSL As Decimal
        Dim Zhjhsj As String
        Dim Zhsalesj As String
        Dim Zhchgsj As String
        Dim Creatsj As String
        Dim Use_Flag As Boolean
        Dim Del_Flag As Boolean
        Dim Stop_Flag As Boolean
        Dim Tjsp_Flag As Boolean '推荐商品标识
        Dim Qtsx As String '其他属性
        Dim Cmz As String
        Dim Ysz As String
        Dim Khao As String '款号
        Dim Ys As String '颜色
        Dim Cm As String '尺码
    End Structure
#End Region

#Region " 调拨单 库存对比 "
    ''' <summary>
    ''' Holds the same key fields as _KcTable, but names the warehouse Ck and the quantity Kcsl.
    ''' </summary>
    Public Structure _Spbh_Ys_Cm_Kcsl
        Dim Spbh As String
        Dim Ck As String
        Dim Ys As String
        Dim Cm As String
        Dim Kcsl As Decimal
    End Structure
    Public Structure _KcTable
        Dim Spbh As String
        Dim Ys As String
        Dim Cm As String
        Dim Ckname As String
        Dim Sl As Decimal
    End Structure
#End Region

#Region " 会员折扣 "
    Public Structure _Hyzk
        Dim Spbh As String
        Dim Hylb As String
        Dim Zk As Decimal
    End Structure
#End Region

#Region " 商品计划进货单价 "
    Public Structure _Jhdj
        Dim Spbh As String
        Dim Gysbh As String
        Dim Dj As Decimal
        Dim Sl As Decimal
        Dim Rq_Str As String
    End Structure
#End Region

#Region " 商品批发单价 "
    Public Structure _Pfdj
        Dim Spbh As String
        Dim Khbh As String
        Dim Dj As Decimal
        Dim Sl As Decimal
        Dim Khspbh As String
        Dim Rq_Str As String
    End Structure
#End Region

#Region " 商品单价测试 "
    Public Structure _Ckjg
        Dim Spbh As String
        Dim StoreName As String
        Dim Lsj As Decimal
        Dim Lszk As Decimal
        Dim Hyj As Decimal
        Dim UseFlag_YesNo As Boolean
        Dim Hjh As String
    End Structure
#End Region

#Region " 商品流水 "
    ''' <summary>
    ''' An unset rq holds DateTime.MinValue.
    ''' </summary>
    Public Structure _Kcdtb
        Dim djbh As String
        Dim dwbh As String
        Dim dwmc As String
        Dim rq As DateTime
        Dim ywlx As String
        Dim ck As String
        Dim spbh As String
        Dim Ys As String
        Dim Cm As String
        Dim sl As Decimal
        Dim dj As Decimal
        Dim je As Decimal
        Dim cbdj As Decimal
        Dim cbje As Decimal
        Dim gh As String
        Dim ywy As String
        Dim fdl As Decimal
        Dim fdje As Decimal
        Dim StoreName As String
        Dim Jqbh As String
    End Structure
#End Region

End Class
